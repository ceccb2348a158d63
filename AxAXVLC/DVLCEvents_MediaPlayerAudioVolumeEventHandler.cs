using System;

namespace AxAXVLC {

	/* DELEGATE DVLCEvents::MediaPlayerAudioVolumeEvent(Object, DVLCEvents_MediaPlayerAudioVolumeEvent) */
	public delegate void DVLCEvents_MediaPlayerAudioVolumeEventHandler(object sender, DVLCEvents_MediaPlayerAudioVolumeEvent e);
}
