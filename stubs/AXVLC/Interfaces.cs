// Stand-in for the VLC ActiveX plug-in's COM interfaces (see DVLCEvents.cs).
namespace AXVLC
{
    /// <summary>The playlist's items.</summary>
    public interface IVLCPlaylistItems
    {
        /// <summary>Number of items in the playlist.</summary>
        int count { get; }
        /// <summary>Removes every item; stops playback first if something is loaded.</summary>
        void clear();
        /// <summary>Removes the item with this id (ids are positions, as in VLC).</summary>
        void remove(int itemId);
    }

    public interface IVLCPlaylist
    {
        int itemCount { get; }
        /// <summary>True while an item is opening or playing; false when paused, stopped or ended.</summary>
        bool isPlaying { get; }
        /// <summary>Id of the item last opened, or -1.</summary>
        int currentItem { get; }
        /// <summary>
        /// Adds an MRL (a "file:///..." URI or a plain path) and returns its item id. As in VLC the
        /// id is the item's position, so ids start again at 0 after the playlist is cleared.
        /// </summary>
        int add(string uri, object name = null, object options = null);
        void play();
        void playItem(int itemId);
        void pause();
        void togglePause();
        void stop();
        void next();
        void prev();
        void clear();
        void removeItem(int item);
        IVLCPlaylistItems items { get; }
    }

    public interface IVLCInput
    {
        /// <summary>Length of the media in milliseconds, 0 while unknown or nothing is loaded.</summary>
        double length { get; }
        /// <summary>Position 0 to 1; setting it seeks when the length is known.</summary>
        double position { get; set; }
        /// <summary>Media time in milliseconds; setting it seeks.</summary>
        double time { get; set; }
        /// <summary>libvlc state: 0 nothing special, 1 opening, 2 buffering, 3 playing, 4 paused, 5 stopped, 6 ended, 7 error.</summary>
        int state { get; }
        /// <summary>Playback rate: media time advances by wall time times this.</summary>
        double rate { get; set; }
        double fps { get; }
        bool hasVout { get; }
    }

    public interface IVLCAudio
    {
        bool mute { get; set; }
        /// <summary>0 to 200, 100 being normal.</summary>
        int volume { get; set; }
        void toggleMute();
        int track { get; set; }
        int channel { get; set; }
    }

    public interface IVLCVideo
    {
        bool fullscreen { get; set; }
        int width { get; }
        int height { get; }
        /// <summary>Forced aspect ratio such as "16:9", or "" for the media's own.</summary>
        string aspectRatio { get; set; }
        void toggleFullscreen();
    }

    /// <summary>The plug-in object's own interface.</summary>
    public interface IVLCControl2
    {
        bool AutoLoop { get; set; }
        bool AutoPlay { get; set; }
        string MRL { get; set; }
        bool Toolbar { get; set; }
        int Volume { get; set; }
        bool Visible { get; set; }
        /// <summary>VLC's version string; the stand-in says "3.0.0 stand-in".</summary>
        string VersionInfo { get; }
        string getVersionInfo();
        IVLCAudio audio { get; }
        IVLCInput input { get; }
        IVLCPlaylist playlist { get; }
        IVLCVideo video { get; }
    }
}
