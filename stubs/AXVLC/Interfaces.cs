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
    }

    public interface IVLCPlaylist
    {
        /// <summary>True while an item is opening or playing; false when paused, stopped or ended.</summary>
        bool isPlaying { get; }
        /// <summary>
        /// Adds an MRL (a "file:///..." URI or a plain path) and returns its item id. As in VLC the
        /// id is the item's position, so ids start again at 0 after the playlist is cleared.
        /// </summary>
        int add(string uri);
        void play();
        void playItem(int itemId);
        void togglePause();
        void stop();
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
        /// <summary>Playback rate: media time advances by wall time times this.</summary>
        double rate { get; set; }
    }

    public interface IVLCAudio
    {
        bool mute { get; set; }
    }

    public interface IVLCVideo
    {
        int width { get; }
        int height { get; }
        /// <summary>Forced aspect ratio such as "16:9", or "" for the media's own.</summary>
        string aspectRatio { get; set; }
    }
}
