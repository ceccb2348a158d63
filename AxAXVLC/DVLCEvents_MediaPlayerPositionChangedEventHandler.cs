using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerPositionChangedEvent(Object, DVLCEvents_MediaPlayerPositionChangedEvent) */
	public delegate void DVLCEvents_MediaPlayerPositionChangedEventHandler(object sender, DVLCEvents_MediaPlayerPositionChangedEvent e);
}
