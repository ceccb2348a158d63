// C1.C1Preview.Export.PdfExporter: the document's pages written to a PDF file with PDFsharp.
using System;
using System.Drawing.Imaging;
using System.IO;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace C1.C1Preview.Export
{
    /// <summary>
    /// Set <see cref="Document"/>, then call <see cref="Export"/>. Each page is drawn at 200 dpi
    /// and placed as an image filling a PDF page of the document's paper size. A document that
    /// was never laid out is laid out first. There is no options dialog: <see cref="ShowOptions"/>
    /// is kept but nothing is shown.
    /// </summary>
    public class PdfExporter
    {
        private const float Dpi = 200f;

        public C1PrintDocument Document { get; set; }
        public bool ShowOptions { get; set; }

        public void Export(string fileName)
        {
            if (Document == null) throw new InvalidOperationException("No document to export.");
            Document.EnsureGenerated();
            using (var pdf = new PdfDocument())
            {
                if (!string.IsNullOrEmpty(Document.DocumentInfo.Creator)) pdf.Info.Creator = Document.DocumentInfo.Creator;
                foreach (var page in Document.Pages)
                {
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
                pdf.Save(fileName);
            }
        }
    }
}
