using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerTitleChangedEvent(Object, DVLCEvents_MediaPlayerTitleChangedEvent) */
	public delegate void DVLCEvents_MediaPlayerTitleChangedEventHandler(object sender, DVLCEvents_MediaPlayerTitleChangedEvent e);
}
