using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerTimeChangedEvent(Object, DVLCEvents_MediaPlayerTimeChangedEvent) */
	public delegate void DVLCEvents_MediaPlayerTimeChangedEventHandler(object sender, DVLCEvents_MediaPlayerTimeChangedEvent e);
}
