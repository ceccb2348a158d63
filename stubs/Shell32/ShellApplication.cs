// Stand-in for Windows' "Shell.Application" COM object (shell32's Shell, Folder, FolderItems,
// FolderItem), which doesn't exist off Windows. Under Mono, Microsoft.VisualBasic's
// CreateObject("Shell.Application") looks through the DLLs and EXEs in the program's folder for a
// public, non-abstract class whose ProgId (or else full name) is that string, case-insensitively,
// and creates it with its parameterless constructor; the program references this library so that
// it is copied there. On Windows the real COM object is found first and this class is not used.
//
// Only what modMain.fnGetDuration calls is given: GetDetailsOf column 0 is the name; every other
// column (such as the media length Explorer shows in column 27) stays empty, so fnGetDuration
// returns -1 and its callers fall back to the video player's length.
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

        /// <summary>A detail column of an item as text: 0 the name; other columns are empty.</summary>
        public string GetDetailsOf(object vItem, int iColumn)
        {
            var item = vItem as FolderItem;
            if (item == null) return "";
            return iColumn == 0 ? item.Name : "";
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
        }

        public string Name { get; }
    }
}
