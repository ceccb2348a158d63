using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerVoutEvent(Object, DVLCEvents_MediaPlayerVoutEvent) */
	public delegate void DVLCEvents_MediaPlayerVoutEventHandler(object sender, DVLCEvents_MediaPlayerVoutEvent e);
}
