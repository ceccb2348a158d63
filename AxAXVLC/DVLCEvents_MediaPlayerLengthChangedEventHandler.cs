using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerLengthChangedEvent(Object, DVLCEvents_MediaPlayerLengthChangedEvent) */
	public delegate void DVLCEvents_MediaPlayerLengthChangedEventHandler(object sender, DVLCEvents_MediaPlayerLengthChangedEvent e);
}
