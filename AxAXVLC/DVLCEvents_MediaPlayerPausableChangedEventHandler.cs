using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerPausableChangedEvent(Object, DVLCEvents_MediaPlayerPausableChangedEvent) */
	public delegate void DVLCEvents_MediaPlayerPausableChangedEventHandler(object sender, DVLCEvents_MediaPlayerPausableChangedEvent e);
}
