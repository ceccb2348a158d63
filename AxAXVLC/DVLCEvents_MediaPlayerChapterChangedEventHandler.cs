using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerChapterChangedEvent(Object, DVLCEvents_MediaPlayerChapterChangedEvent) */
	public delegate void DVLCEvents_MediaPlayerChapterChangedEventHandler(object sender, DVLCEvents_MediaPlayerChapterChangedEvent e);
}
