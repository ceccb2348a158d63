using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerSeekableChangedEvent(Object, DVLCEvents_MediaPlayerSeekableChangedEvent) */
	public delegate void DVLCEvents_MediaPlayerSeekableChangedEventHandler(object sender, DVLCEvents_MediaPlayerSeekableChangedEvent e);
}
