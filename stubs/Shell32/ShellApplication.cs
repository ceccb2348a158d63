// Stand-in for Windows' "Shell.Application" COM object (shell32's Shell, Folder, FolderItems,
// FolderItem), which doesn't exist off Windows. Under Mono, Microsoft.VisualBasic's
// CreateObject("Shell.Application") looks through the DLLs and EXEs in the program's folder for a
// public, non-abstract class whose ProgId (or else full name) is that string, case-insensitively,
// and creates it with its parameterless constructor; the program references this library so that
// it is copied there. On Windows the real COM object is found first and this class is not used.
//
// Only what modMain.fnGetDuration calls is given: GetDetailsOf column 0 is the name; the columns
// in which Explorer shows a media file's length (21 on XP, 27 on 7 to 10, 36 on Vista) give that
// length as HH:mm:ss, read from the file's header by the video stand-in's AXVLC.MediaHeader; every
// other column stays empty.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;

namespace Shell32
{
    [ProgId("Shell.Application")]
    [ComVisible(true)]
    public class ShellApplication
    {
        /// <summary>The folder at this path, or null when there is no such folder (as the real Shell gives Nothing).</summary>
        public Folder Namespace(object vDir)
        {
            string path = vDir as string;
            if (string.IsNullOrEmpty(path)) return null;
            try
            {
                return Directory.Exists(path) ? new Folder(path) : null;
            }
            catch (ArgumentException)
            {
                return null;
            }
        }
    }

    public class Folder
    {
        private readonly string path;

        internal Folder(string path)
        {
            this.path = path;
        }

        /// <summary>The folder's files and subfolders (hidden ones left out), by name.</summary>
        public FolderItems Items()
        {
            var list = new List<FolderItem>();
            try
            {
                var dir = new DirectoryInfo(path);
                foreach (FileSystemInfo fi in dir.GetFileSystemInfos())
                {
                    if ((fi.Attributes & FileAttributes.Hidden) != 0 || fi.Name.StartsWith(".", StringComparison.Ordinal)) continue;
                    list.Add(new FolderItem(fi));
                }
            }
            catch (IOException) { }
            catch (UnauthorizedAccessException) { }
            list.Sort((a, b) => string.Compare(a.Name, b.Name, StringComparison.OrdinalIgnoreCase));
            return new FolderItems(list);
        }

        /// <summary>A detail column of an item as text: 0 the name, the duration columns the media length; others are empty.</summary>
        public string GetDetailsOf(object vItem, int iColumn)
        {
            var item = vItem as FolderItem;
            if (item == null) return "";
            switch (iColumn)
            {
                case 0:
                    return item.Name;
                case 21:
                case 27:
                case 36:
                    double ms = AXVLC.MediaHeader.Read(item.FullName).LengthMs;
                    if (ms <= 0) return "";
                    TimeSpan t = TimeSpan.FromMilliseconds(ms);
                    return $"{(int)t.TotalHours:00}:{t.Minutes:00}:{t.Seconds:00}";
                default:
                    return "";
            }
        }
    }

    public class FolderItems : IEnumerable
    {
        private readonly List<FolderItem> items;

        internal FolderItems(List<FolderItem> items)
        {
            this.items = items;
        }

        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class FolderItem
    {
        internal FolderItem(FileSystemInfo info)
        {
            Name = info.Name;
            FullName = info.FullName;
        }

        public string Name { get; }

        internal string FullName { get; }
    }
}
