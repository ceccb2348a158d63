using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerBufferingEvent(Object, DVLCEvents_MediaPlayerBufferingEvent) */
	public delegate void DVLCEvents_MediaPlayerBufferingEventHandler(object sender, DVLCEvents_MediaPlayerBufferingEvent e);
}
