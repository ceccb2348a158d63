using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace C1.C1Preview.Export
{
    /// <summary>
    /// Base of the exporters: set <see cref="Document"/>, then call <see cref="Export(string)"/>.
    /// A document that was never laid out is laid out first. There is no options dialog here:
    /// <see cref="ShowOptions"/> is kept but nothing is shown.
    /// </summary>
    public abstract class Exporter
    {
        public C1PrintDocument Document { get; set; }
        public bool ShowOptions { get; set; }
        /// <summary>First page to export (1-based); 0 means from the first page.</summary>
        public int FromPage { get; set; }
        /// <summary>Last page to export (1-based); 0 means to the last page.</summary>
        public int ToPage { get; set; }
        public string FileName { get; private set; }

        public void Export(string fileName)
        {
            if (string.IsNullOrEmpty(fileName)) throw new ArgumentNullException(nameof(fileName));
            FileName = fileName;
            using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                Export(fs);
        }

        public void Export(Stream stream)
        {
            if (Document == null) throw new InvalidOperationException("No document to export.");
            if (stream == null) throw new ArgumentNullException(nameof(stream));
            Document.EnsureGenerated();
            Write(stream);
        }

        protected abstract void Write(Stream stream);

        internal int First => Math.Max(0, FromPage - 1);
        internal int Last => ToPage <= 0 ? Document.PageCount - 1 : Math.Min(Document.PageCount - 1, ToPage - 1);

        /// <summary>An exporter for a file name's extension: .pdf, or an image format.</summary>
        public static Exporter ForFile(string fileName)
        {
            string ext = (Path.GetExtension(fileName) ?? "").ToLowerInvariant();
            switch (ext)
            {
                case ".png": return new ImageExporter { Format = ImageFormat.Png };
                case ".jpg":
                case ".jpeg": return new ImageExporter { Format = ImageFormat.Jpeg };
                case ".bmp": return new ImageExporter { Format = ImageFormat.Bmp };
                case ".gif": return new ImageExporter { Format = ImageFormat.Gif };
                case ".tif":
                case ".tiff": return new ImageExporter { Format = ImageFormat.Tiff };
                default: return new PdfExporter();
            }
        }
    }

    /// <summary>
    /// Writes the pages to a PDF file: each page is drawn at <see cref="Dpi"/> and placed as an
    /// image filling a PDF page of the document's paper size.
    /// </summary>
    public class PdfExporter : Exporter
    {
        public float Dpi { get; set; } = 200f;

        protected override void Write(Stream stream)
        {
            var doc = Document;
            using (var pdf = new PdfDocument())
            {
                var info = doc.DocumentInfo;
                if (!string.IsNullOrEmpty(info.Title)) pdf.Info.Title = info.Title;
                if (!string.IsNullOrEmpty(info.Author)) pdf.Info.Author = info.Author;
                if (!string.IsNullOrEmpty(info.Subject)) pdf.Info.Subject = info.Subject;
                if (!string.IsNullOrEmpty(info.Keywords)) pdf.Info.Keywords = info.Keywords;
                if (!string.IsNullOrEmpty(info.Creator)) pdf.Info.Creator = info.Creator;

                for (int i = First; i <= Last; i++)
                {
                    var page = doc.Pages[i];
                    var pp = pdf.AddPage();
                    pp.Width = XUnit.FromPoint(page.SizeInPoints.Width);
                    pp.Height = XUnit.FromPoint(page.SizeInPoints.Height);
                    using (var bmp = page.ToBitmap(Dpi))
                    using (var ms = new MemoryStream())
                    {
                        bmp.Save(ms, ImageFormat.Png);
                        ms.Position = 0;
                        using (var gfx = XGraphics.FromPdfPage(pp))
                        using (var img = XImage.FromStream(ms))
                            gfx.DrawImage(img, 0, 0, page.SizeInPoints.Width, page.SizeInPoints.Height);
                    }
                }
                if (pdf.PageCount == 0) pdf.AddPage();
                pdf.Save(stream, false);
            }
        }
    }

    /// <summary>
    /// Writes pages as images. To a stream: the first exported page. To a file: the first page
    /// under the given name and every further page as name_2.ext, name_3.ext and so on.
    /// </summary>
    public class ImageExporter : Exporter
    {
        public ImageFormat Format { get; set; } = ImageFormat.Png;
        public float Dpi { get; set; } = 150f;

        protected override void Write(Stream stream)
        {
            if (Document.PageCount == 0) return;
            using (var bmp = Document.Pages[First].ToBitmap(Dpi)) bmp.Save(stream, Format);
            if (FileName == null) return;
            string dir = Path.GetDirectoryName(FileName) ?? "";
            string stem = Path.GetFileNameWithoutExtension(FileName);
            string ext = Path.GetExtension(FileName);
            for (int i = First + 1; i <= Last; i++)
                using (var bmp = Document.Pages[i].ToBitmap(Dpi))
                    bmp.Save(Path.Combine(dir, stem + "_" + (i + 1) + ext), Format);
        }
    }
}
