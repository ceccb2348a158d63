// Stand-in for Windows' "Shell.Application" COM object (shell32's Shell, Folder, FolderItems,
// FolderItem), which doesn't exist off Windows. Under Mono, Microsoft.VisualBasic's
// CreateObject("Shell.Application") looks through the DLLs and EXEs in the program's folder for a
// public, non-abstract class whose ProgId (or else full name) is that string, case-insensitively,
// and creates it with its parameterless constructor; the program references this library so that
// it is copied there. On Windows the real COM object is found first and this class is not used.
//
// Only what the file system tells is given: GetDetailsOf column 0 is the name, 1 the size, 2 the
// type, 3 the date modified; every other column (such as the media length Explorer shows in
// column 27) stays empty, so modMain.fnGetDuration returns -1 and its callers fall back to the
// video player's length.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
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
        private static readonly string[] Headers = { "Name", "Size", "Item type", "Date modified" };
        private readonly string path;

        internal Folder(string path)
        {
            this.path = path;
        }

        /// <summary>The folder's name (the path itself for a root).</summary>
        public string Title
        {
            get
            {
                string name = System.IO.Path.GetFileName(path.TrimEnd('/', '\\'));
                return string.IsNullOrEmpty(name) ? path : name;
            }
        }

        /// <summary>The folder's path.</summary>
        public string Path => path;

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

        /// <summary>The item with this name in the folder, or null.</summary>
        public FolderItem ParseName(string bName)
        {
            if (string.IsNullOrEmpty(bName)) return null;
            try
            {
                string full = System.IO.Path.Combine(path, bName);
                if (File.Exists(full)) return new FolderItem(new FileInfo(full));
                if (Directory.Exists(full)) return new FolderItem(new DirectoryInfo(full));
            }
            catch (ArgumentException) { }
            return null;
        }

        /// <summary>
        /// A detail column of an item as text: 0 name, 1 size, 2 type, 3 date modified; other
        /// columns are empty. With no item, the column's header.
        /// </summary>
        public string GetDetailsOf(object vItem, int iColumn)
        {
            if (vItem == null)
                return iColumn >= 0 && iColumn < Headers.Length ? Headers[iColumn] : "";
            var item = vItem as FolderItem;
            if (item == null) return "";
            switch (iColumn)
            {
                case 0: return item.Name;
                case 1: return item.IsFolder ? "" : SizeText(item.Size);
                case 2: return item.Type;
                case 3: return item.ModifyDate == DateTime.MinValue ? "" : item.ModifyDate.ToString("g", CultureInfo.CurrentCulture);
                default: return "";
            }
        }

        private static string SizeText(long bytes)
        {
            // Explorer shows sizes in whole KB, rounded up.
            long kb = (bytes + 1023) / 1024;
            return kb.ToString("N0", CultureInfo.CurrentCulture) + " KB";
        }
    }

    public class FolderItems : IEnumerable
    {
        private readonly List<FolderItem> items;

        internal FolderItems(List<FolderItem> items)
        {
            this.items = items;
        }

        public int Count => items.Count;

        public FolderItem Item(object index)
        {
            if (index is string name)
                return items.Find(i => string.Equals(i.Name, name, StringComparison.Ordinal));
            int n = Convert.ToInt32(index, CultureInfo.InvariantCulture);
            return n >= 0 && n < items.Count ? items[n] : null;
        }

        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class FolderItem
    {
        internal FolderItem(FileSystemInfo info)
        {
            Name = info.Name;
            Path = info.FullName;
            IsFolder = info is DirectoryInfo;
            Size = info is FileInfo f ? f.Length : 0;
            try { ModifyDate = info.LastWriteTime; }
            catch (IOException) { ModifyDate = DateTime.MinValue; }
            string ext = System.IO.Path.GetExtension(Name);
            Type = IsFolder ? "File folder"
                 : ext.Length > 1 ? ext.Substring(1).ToUpperInvariant() + " File"
                 : "File";
        }

        public string Name { get; }
        public string Path { get; }
        public bool IsFolder { get; }
        public bool IsLink => false;
        public long Size { get; }
        public string Type { get; }
        public DateTime ModifyDate { get; }
    }
}
