using System;
using System.Collections.Generic;
using System.IO;

namespace AXVLC
{
    /// <summary>
    /// Turns the MRLs the forms give the playlist into file paths. The forms build
    /// "file:///" &amp; folder &amp; name, where the folder may be "C:\x\" on Windows, "/x/y/" on
    /// Linux, or use backslashes under MONO_IOMAP=all; a plain path is taken as it is.
    /// </summary>
    public static class MediaUri
    {
        private static bool IsWindows => Path.DirectorySeparatorChar == '\\';

        /// <summary>
        /// The file an MRL names: the first candidate that exists (%-unescaped or as given, each
        /// also with backslashes turned into slashes off Windows, and last a Windows path without
        /// its drive letter), or the most likely one when none does.
        /// </summary>
        public static string ToPath(string mrl)
        {
            List<string> candidates = Candidates(mrl);
            if (candidates.Count == 0) return mrl ?? "";
            foreach (string c in candidates)
            {
                try { if (File.Exists(c)) return c; }
                catch (ArgumentException) { }
            }
            // None exists: the likeliest name, with slashes on Linux.
            return IsWindows ? candidates[0] : candidates[0].Replace('\\', '/');
        }

        private static List<string> Candidates(string mrl)
        {
            var list = new List<string>();
            if (string.IsNullOrWhiteSpace(mrl)) return list;
            string s = mrl.Trim();

            var bases = new List<string>();
            if (s.StartsWith("file:", StringComparison.OrdinalIgnoreCase))
            {
                string rest = s.Substring(5);
                string body = rest.TrimStart('/', '\\');
                int lead = rest.Length - body.Length;
                bool drive = body.Length >= 2 && char.IsLetter(body[0]) && body[1] == ':';
                string p;
                if (drive)
                    p = body;                                   // file:///C:\Videos\a.avi
                else if (IsWindows && lead == 2)
                    p = @"\\" + body;                           // file://server/share/a.avi
                else
                    p = (IsWindows ? @"\" : "/") + body;        // file:////x/y/a.avi, file:///x/y/a.avi

                string unescaped = Unescape(p);
                bases.Add(unescaped);
                if (unescaped != p) bases.Add(p);
            }
            else
            {
                bases.Add(s);
            }

            foreach (string b in bases)
            {
                Add(list, b);
                if (!IsWindows) Add(list, b.Replace('\\', '/'));
            }
            if (!IsWindows)
            {
                // A Windows path brought along ("C:\Videos\a.avi"): last, try it without the drive.
                foreach (string b in bases)
                    if (b.Length >= 3 && char.IsLetter(b[0]) && b[1] == ':' && (b[2] == '\\' || b[2] == '/'))
                        Add(list, b.Substring(2).Replace('\\', '/'));
            }
            return list;
        }

        private static void Add(List<string> list, string p)
        {
            if (!string.IsNullOrEmpty(p) && !list.Contains(p)) list.Add(p);
        }

        private static string Unescape(string p)
        {
            if (p.IndexOf('%') < 0) return p;
            try { return Uri.UnescapeDataString(p); }
            catch (UriFormatException) { return p; }
        }
    }
}
