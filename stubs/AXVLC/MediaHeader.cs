/*
 * Reads a media file's length and frame size from its header without decoding it. Read checks the
 * first 12 bytes for a RIFF "AVI " or "AVIX" form and otherwise walks the file as ISO/QuickTime
 * boxes. On the AVI path the length is microseconds per frame times the larger of the main-header
 * and OpenDML frame counts, falling back to the video stream header's length times scale over
 * rate. On the MP4 path it is the mvhd duration over its timescale, and the size comes from the
 * first track header whose size is not zero. I/O, access and argument errors leave the fields at
 * 0. The real VLC plug-in reports length and video size through VLC's own demuxers for any format
 * it can play, but this stub reads only these two containers and gives length 0 for anything else.
 */
using System;
using System.IO;
using System.Text;

namespace AXVLC
{
    /// <summary>What the stand-in can learn about a media file without decoding it.</summary>
    public sealed class MediaInfo
    {
        /// <summary>Length in milliseconds, 0 when the header could not be read.</summary>
        public double LengthMs { get; internal set; }
        /// <summary>Frame size from the header, 0 when unknown.</summary>
        public int Width { get; internal set; }
        public int Height { get; internal set; }
    }

    /// <summary>
    /// Reads a media file's length from its header, plainly: the AVI main header
    /// (dwMicroSecPerFrame x dwTotalFrames, with the OpenDML total when the file has one) and
    /// the MP4/MOV movie header box (duration / timescale). Anything else, or a file that can't be
    /// read, gives length 0.
    /// </summary>
    public static class MediaHeader
    {
        public static MediaInfo Read(string path)
        {
            var info = new MediaInfo();
            try
            {
                if (string.IsNullOrEmpty(path) || !File.Exists(path)) return info;
                using (var fs = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                {
                    var head = new byte[12];
                    if (ReadFully(fs, head, 12) < 12) return info;
                    string riff = Ascii(head, 0), form = Ascii(head, 8);
                    if (riff == "RIFF" && (form == "AVI " || form == "AVIX"))
                        ReadAvi(fs, info);
                    else
                        ReadMp4(fs, info);
                }
            }
            catch (IOException) { }
            catch (UnauthorizedAccessException) { }
            catch (ArgumentException) { }
            catch (NotSupportedException) { }
            if (double.IsNaN(info.LengthMs) || double.IsInfinity(info.LengthMs) || info.LengthMs < 0) info.LengthMs = 0;
            return info;
        }

        // ---- AVI -------------------------------------------------------------------------

        private static void ReadAvi(FileStream fs, MediaInfo info)
        {
            long fileLen = fs.Length;
            long riffEnd = Math.Min(fileLen, 8 + (long)U32(ReadAt(fs, 4, 4), 0));
            uint microPerFrame = 0, totalFrames = 0, odmlFrames = 0;
            uint vScale = 0, vRate = 0, vLength = 0;
            bool haveAvih = false;

            // Top level of the RIFF: look for LIST 'hdrl' and stop at 'movi' (the frames).
            long pos = 12;
            for (int guard = 0; pos + 8 <= riffEnd && guard < 64; guard++)
            {
                byte[] ch = ReadAt(fs, pos, 12);
                if (ch.Length < 8) break;
                string id = Ascii(ch, 0);
                long size = U32(ch, 4);
                if (id == "LIST" && ch.Length >= 12 && Ascii(ch, 8) == "hdrl")
                {
                    long end = Math.Min(riffEnd, pos + 8 + size);
                    WalkHdrl(fs, pos + 12, end, ref microPerFrame, ref totalFrames, ref haveAvih, ref odmlFrames,
                             ref vScale, ref vRate, ref vLength, info);
                    break;
                }
                if (id == "LIST" && ch.Length >= 12 && Ascii(ch, 8) == "movi") break;
                pos += 8 + size + (size & 1);
            }

            uint frames = Math.Max(totalFrames, odmlFrames);
            if (haveAvih && microPerFrame > 0 && frames > 0)
            {
                info.LengthMs = (double)microPerFrame * frames / 1000.0;
            }
            else if (vScale > 0 && vRate > 0 && vLength > 0)
            {
                // No usable main header: the video stream header's own rate and length.
                info.LengthMs = (double)vLength * vScale * 1000.0 / vRate;
            }
        }

        private static void WalkHdrl(FileStream fs, long pos, long end, ref uint microPerFrame, ref uint totalFrames,
                                     ref bool haveAvih, ref uint odmlFrames, ref uint vScale, ref uint vRate,
                                     ref uint vLength, MediaInfo info)
        {
            for (int guard = 0; pos + 8 <= end && guard < 256; guard++)
            {
                byte[] ch = ReadAt(fs, pos, 12);
                if (ch.Length < 8) return;
                string id = Ascii(ch, 0);
                long size = U32(ch, 4);
                if (id == "avih" && size >= 40)
                {
                    byte[] h = ReadAt(fs, pos + 8, 40);
                    if (h.Length >= 40)
                    {
                        haveAvih = true;
                        microPerFrame = (uint)U32(h, 0);   // dwMicroSecPerFrame
                        totalFrames = (uint)U32(h, 16);    // dwTotalFrames
                        info.Width = (int)Math.Min(int.MaxValue, U32(h, 32));   // dwWidth
                        info.Height = (int)Math.Min(int.MaxValue, U32(h, 36));  // dwHeight
                    }
                }
                else if (id == "LIST" && ch.Length >= 12)
                {
                    string type = Ascii(ch, 8);
                    long inner = Math.Min(end, pos + 8 + size);
                    if (type == "odml" || type == "strl")
                        WalkHdrl(fs, pos + 12, inner, ref microPerFrame, ref totalFrames, ref haveAvih, ref odmlFrames,
                                 ref vScale, ref vRate, ref vLength, info);
                }
                else if (id == "dmlh" && size >= 4)
                {
                    byte[] d = ReadAt(fs, pos + 8, 4);
                    if (d.Length >= 4) odmlFrames = (uint)U32(d, 0);   // dwTotalFrames of the whole file
                }
                else if (id == "strh" && size >= 36 && vRate == 0)
                {
                    byte[] s = ReadAt(fs, pos + 8, 36);
                    if (s.Length >= 36 && Ascii(s, 0) == "vids")
                    {
                        vScale = (uint)U32(s, 20);
                        vRate = (uint)U32(s, 24);
                        vLength = (uint)U32(s, 32);
                    }
                }
                pos += 8 + size + (size & 1);
            }
        }

        // ---- MP4 / MOV ---------------------------------------------------------------------

        private static void ReadMp4(FileStream fs, MediaInfo info)
        {
            long fileLen = fs.Length;
            long pos = 0;
            bool first = true;
            for (int guard = 0; pos + 8 <= fileLen && guard < 1024; guard++)
            {
                if (!BoxHeader(fs, pos, fileLen, out string type, out long size, out long headerLen)) return;
                if (first)
                {
                    // A plain check that this is an ISO/QuickTime box stream at all.
                    if (!IsKnownTopBox(type)) return;
                    first = false;
                }
                if (type == "moov")
                {
                    ReadMoov(fs, pos + headerLen, pos + size, info);
                    return;
                }
                pos += size;
            }
        }

        private static bool IsKnownTopBox(string t)
        {
            switch (t)
            {
                case "ftyp": case "moov": case "mdat": case "free": case "skip":
                case "wide": case "pnot": case "uuid": case "styp": case "sidx":
                    return true;
                default:
                    return false;
            }
        }

        private static void ReadMoov(FileStream fs, long pos, long end, MediaInfo info)
        {
            for (int guard = 0; pos + 8 <= end && guard < 1024; guard++)
            {
                if (!BoxHeader(fs, pos, end, out string type, out long size, out long headerLen)) return;
                if (type == "mvhd")
                {
                    byte[] b = ReadAt(fs, pos + headerLen, 32);
                    if (b.Length >= 20)
                    {
                        ulong timescale, duration;
                        if (b[0] == 1 && b.Length >= 32)
                        {
                            timescale = U32BE(b, 20);
                            duration = U64BE(b, 24);
                        }
                        else
                        {
                            timescale = U32BE(b, 12);
                            duration = U32BE(b, 16);
                        }
                        // All ones means "unknown duration".
                        bool unknown = (b[0] == 1 && duration == ulong.MaxValue) || (b[0] != 1 && duration == uint.MaxValue);
                        if (timescale > 0 && !unknown)
                            info.LengthMs = duration * 1000.0 / timescale;
                    }
                }
                else if (type == "trak" && info.Width == 0)
                {
                    ReadTrak(fs, pos + headerLen, pos + size, info);
                }
                pos += size;
            }
        }

        private static void ReadTrak(FileStream fs, long pos, long end, MediaInfo info)
        {
            for (int guard = 0; pos + 8 <= end && guard < 256; guard++)
            {
                if (!BoxHeader(fs, pos, end, out string type, out long size, out long headerLen)) return;
                if (type == "tkhd")
                {
                    byte[] b = ReadAt(fs, pos + headerLen, 92);
                    int off = (b.Length > 0 && b[0] == 1) ? 84 : 76;   // width, height: 16.16 fixed
                    if (b.Length >= off + 8)
                    {
                        int w = (int)(U32BE(b, off) >> 16), h = (int)(U32BE(b, off + 4) >> 16);
                        if (w > 0 && h > 0) { info.Width = w; info.Height = h; }
                    }
                    return;
                }
                pos += size;
            }
        }

        private static bool BoxHeader(FileStream fs, long pos, long end, out string type, out long size, out long headerLen)
        {
            type = ""; size = 0; headerLen = 8;
            byte[] h = ReadAt(fs, pos, 16);
            if (h.Length < 8) return false;
            size = (long)U32BE(h, 0);
            type = Ascii(h, 4);
            if (size == 1)
            {
                if (h.Length < 16) return false;
                ulong big = U64BE(h, 8);
                if (big > long.MaxValue) return false;
                size = (long)big;
                headerLen = 16;
            }
            else if (size == 0)
            {
                size = end - pos;   // to the end of the enclosing space
            }
            if (size < headerLen || pos + size > end) return false;
            foreach (char c in type) if (c < 0x20 || c > 0x7e) return false;
            return true;
        }

        // ---- helpers -----------------------------------------------------------------------

        private static byte[] ReadAt(FileStream fs, long pos, int count)
        {
            if (pos < 0 || pos >= fs.Length) return new byte[0];
            fs.Position = pos;
            var buf = new byte[count];
            int n = ReadFully(fs, buf, count);
            if (n < count) Array.Resize(ref buf, n);
            return buf;
        }

        private static int ReadFully(Stream s, byte[] buf, int count)
        {
            int total = 0;
            while (total < count)
            {
                int n = s.Read(buf, total, count - total);
                if (n <= 0) break;
                total += n;
            }
            return total;
        }

        private static string Ascii(byte[] b, int off) =>
            b.Length >= off + 4 ? Encoding.ASCII.GetString(b, off, 4) : "";

        private static long U32(byte[] b, int off) =>
            b[off] | (long)b[off + 1] << 8 | (long)b[off + 2] << 16 | (long)b[off + 3] << 24;

        private static ulong U32BE(byte[] b, int off) =>
            (ulong)b[off] << 24 | (ulong)b[off + 1] << 16 | (ulong)b[off + 2] << 8 | b[off + 3];

        private static ulong U64BE(byte[] b, int off) => U32BE(b, off) << 32 | U32BE(b, off + 4);
    }
}
