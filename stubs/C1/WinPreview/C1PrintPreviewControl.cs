// C1.Win.C1Preview.C1PrintPreviewControl: a C1PreviewPane under toolbars (file, navigation, zoom, page layout, text).
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Windows.Forms;
using C1.C1Preview.Export;
using Mode = C1.Win.C1Preview.C1PreviewPane.MouseMode;
using Fit = C1.Win.C1Preview.C1PreviewPane.FitMode;

namespace C1.Win.C1Preview
{
    /// <summary>A group of toolbar items on its own ToolStrip.</summary>
    public abstract class ToolBarBase
    {
        internal ToolBarBase(string name)
        {
            ToolStrip = new ToolStrip { Name = name, Dock = DockStyle.None, GripStyle = ToolStripGripStyle.Hidden, RenderMode = ToolStripRenderMode.System };
        }

        public ToolStrip ToolStrip { get; }

        internal static ToolStripButton Button(string name, string text, string tip) =>
            new ToolStripButton(text) { Name = name, ToolTipText = tip, DisplayStyle = ToolStripItemDisplayStyle.Text };
    }

    public class FileToolBar : ToolBarBase
    {
        internal FileToolBar() : base("fileStrip")
        {
            // Open is always disabled in this stub, whereas the library's Open button loads a
            // saved document file into the preview.
            Open = Button("btnFileOpen", "Open", "Open (not available: documents are built by the program)");
            Open.Enabled = false;
            Save = Button("btnFileSave", "Save", "Save as PDF");
            Print = Button("btnPrint", "Print", "Print");
            PageSetup = Button("btnPageSetup", "Setup", "Page setup");
            Reflow = Button("btnReflow", "Reflow", "Reflow");
            ToolStrip.Items.AddRange(new ToolStripItem[] { Open, Save, Print, PageSetup, Reflow });
        }

        public ToolStripButton Open { get; }
        public ToolStripButton Save { get; }
        public ToolStripButton Print { get; }
        public ToolStripButton PageSetup { get; }
        public ToolStripButton Reflow { get; }
    }

    public class NavigationToolBar : ToolBarBase
    {
        internal NavigationToolBar() : base("navigationStrip")
        {
            GoFirst = Button("btnGoFirst", "|<", "First page");
            GoPrev = Button("btnGoPrev", "<", "Previous page");
            LblPage = new ToolStripLabel("Page") { Name = "lblPage" };
            LblOfPages = new ToolStripLabel("of 0") { Name = "lblOfPages" };
            GoNext = Button("btnGoNext", ">", "Next page");
            GoLast = Button("btnGoLast", ">|", "Last page");
            HistoryPrev = Button("btnHistoryPrev", "Back", "Back");
            HistoryNext = Button("btnHistoryNext", "Fwd", "Forward");
            ToolStrip.Items.AddRange(new ToolStripItem[] { GoFirst, GoPrev, LblPage, LblOfPages, GoNext, GoLast, HistoryPrev, HistoryNext });
        }

        public ToolStripButton GoFirst { get; }
        public ToolStripButton GoPrev { get; }
        public ToolStripButton GoNext { get; }
        public ToolStripButton GoLast { get; }
        public ToolStripButton HistoryPrev { get; }
        public ToolStripButton HistoryNext { get; }
        /// <summary>"Page n": the current page.</summary>
        public ToolStripLabel LblPage { get; }
        /// <summary>"of n": the page count.</summary>
        public ToolStripLabel LblOfPages { get; }
    }

    public class PageToolBar : ToolBarBase
    {
        internal PageToolBar() : base("pageStrip")
        {
            Single = Button("btnPageSingle", "1", "Single page");
            Continuous = Button("btnPageContinuous", "1+", "Continuous");
            Facing = Button("btnPageFacing", "2", "Facing pages");
            FacingContinuous = Button("btnPageFacingContinuous", "2+", "Facing pages, continuous");
            ToolStrip.Items.AddRange(new ToolStripItem[] { Single, Continuous, Facing, FacingContinuous });
        }

        public ToolStripButton Single { get; }
        public ToolStripButton Continuous { get; }
        public ToolStripButton Facing { get; }
        public ToolStripButton FacingContinuous { get; }
    }

    public class TextToolBar : ToolBarBase
    {
        internal TextToolBar() : base("textStrip")
        {
            Hand = Button("btnHandTool", "Hand", "Hand tool: drag to scroll");
            SelectText = Button("btnSelectTextTool", "Text", "Text tool: click a line to copy it");
            Find = Button("btnFind", "Find", "Find text");
            ToolStrip.Items.AddRange(new ToolStripItem[] { Hand, SelectText, Find });
        }

        public ToolStripButton Hand { get; }
        public ToolStripButton SelectText { get; }
        public ToolStripButton Find { get; }
    }

    public class ZoomToolBar : ToolBarBase
    {
        internal ZoomToolBar() : base("zoomStrip")
        {
            ZoomInTool = new ToolStripMenuItem("Zoom in tool") { Name = "itemZoomInTool" };
            ZoomOutTool = new ToolStripMenuItem("Zoom out tool") { Name = "itemZoomOutTool" };
            ZoomTool = new ToolStripDropDownButton("Zoom") { Name = "btnZoomTool", ToolTipText = "Zoom tool: click the page" };
            ZoomTool.DropDownItems.AddRange(new ToolStripItem[] { ZoomInTool, ZoomOutTool });
            ZoomOut = Button("btnZoomOut", "-", "Zoom out");
            DropZoomFactor = new ToolStripDropDownButton("100%") { Name = "dropZoomFactor", ToolTipText = "Zoom" };
            ZoomIn = Button("btnZoomIn", "+", "Zoom in");
            ToolStrip.Items.AddRange(new ToolStripItem[] { ZoomTool, ZoomOut, DropZoomFactor, ZoomIn });
        }

        public ToolStripDropDownButton ZoomTool { get; }
        public ToolStripMenuItem ZoomInTool { get; }
        public ToolStripMenuItem ZoomOutTool { get; }
        public ToolStripButton ZoomIn { get; }
        public ToolStripButton ZoomOut { get; }
        /// <summary>Shows the zoom; its menu picks a zoom or a fit.</summary>
        public ToolStripDropDownButton DropZoomFactor { get; }
    }

    public class PreviewToolBars
    {
        public FileToolBar File { get; } = new FileToolBar();
        public NavigationToolBar Navigation { get; } = new NavigationToolBar();
        public ZoomToolBar Zoom { get; } = new ZoomToolBar();
        public PageToolBar Page { get; } = new PageToolBar();
        public TextToolBar Text { get; } = new TextToolBar();

        internal ToolBarBase[] All => new ToolBarBase[] { File, Navigation, Zoom, Page, Text };
    }

    /// <summary>A preview of a C1PrintDocument: the toolbars above a <see cref="C1PreviewPane"/>.</summary>
    public class C1PrintPreviewControl : Panel
    {
        private static readonly int[] ZoomSteps = { 10, 25, 50, 75, 100, 125, 150, 200, 300, 400, 800 };
        private readonly Panel _strips = new Panel { Dock = DockStyle.Top, Height = 27, Name = "toolStripsPanel" };

        public C1PrintPreviewControl()
        {
            foreach (var tb in ToolBars.All) _strips.Controls.Add(tb.ToolStrip);
            _strips.Layout += (s, e) => LayoutStrips();
            PreviewPane.Dock = DockStyle.Fill;
            Controls.Add(PreviewPane);
            Controls.Add(_strips);
            Wire();
            UpdateState();
        }

        public C1PreviewPane PreviewPane { get; } = new C1PreviewPane { Name = "previewPane" };
        public PreviewToolBars ToolBars { get; } = new PreviewToolBars();

        /// <summary>The strips side by side, in the order of ToolBars.All, on as many rows as the width needs.</summary>
        private void LayoutStrips()
        {
            int x = 0, y = 0, h = 0;
            foreach (var tb in ToolBars.All)
            {
                var ts = tb.ToolStrip;
                if (x > 0 && x + ts.Width > _strips.ClientSize.Width) { x = 0; y += h; h = 0; }
                ts.Location = new Point(x, y);
                x += ts.Width + 2;
                h = Math.Max(h, ts.Height);
            }
            if (h > 0 && _strips.Height != y + h + 2) _strips.Height = y + h + 2;
        }

        private void Wire()
        {
            var pane = PreviewPane;
            var f = ToolBars.File;
            var n = ToolBars.Navigation;
            var z = ToolBars.Zoom;
            var p = ToolBars.Page;
            var t = ToolBars.Text;

            f.Save.Click += (s, e) => SaveAs();
            f.Print.Click += (s, e) => PrintDoc();
            f.PageSetup.Click += (s, e) => PageSetup();
            f.Reflow.Click += (s, e) => pane.Doc?.Reflow();

            n.GoFirst.Click += (s, e) => pane.GoToPage(0);
            n.GoPrev.Click += (s, e) => pane.GoToPage(pane.CurrentPage - (pane.Continuous ? 1 : pane.PerRow));
            n.GoNext.Click += (s, e) => pane.GoToPage(pane.CurrentPage + (pane.Continuous ? 1 : pane.PerRow));
            n.GoLast.Click += (s, e) => pane.GoToPage(pane.PageCount - 1);
            n.HistoryPrev.Click += (s, e) => pane.GoHistory(-1);
            n.HistoryNext.Click += (s, e) => pane.GoHistory(+1);

            z.ZoomIn.Click += (s, e) => pane.Zoom = NextZoom(pane.Zoom, +1);
            z.ZoomOut.Click += (s, e) => pane.Zoom = NextZoom(pane.Zoom, -1);
            z.ZoomInTool.Click += (s, e) => pane.Mode = Mode.ZoomIn;
            z.ZoomOutTool.Click += (s, e) => pane.Mode = Mode.ZoomOut;
            foreach (int pct in ZoomSteps)
                z.DropZoomFactor.DropDownItems.Add(new ToolStripMenuItem(pct + "%", null, (s, e) => pane.Zoom = pct / 100.0));
            z.DropZoomFactor.DropDownItems.Add(new ToolStripMenuItem("Page width", null, (s, e) => pane.SetFit(Fit.PageWidth)));
            z.DropZoomFactor.DropDownItems.Add(new ToolStripMenuItem("Whole page", null, (s, e) => pane.SetFit(Fit.WholePage)));

            p.Single.Click += (s, e) => pane.SetLayout(1, false);
            p.Continuous.Click += (s, e) => pane.SetLayout(1, true);
            p.Facing.Click += (s, e) => pane.SetLayout(2, false);
            p.FacingContinuous.Click += (s, e) => pane.SetLayout(2, true);

            t.Hand.Click += (s, e) => pane.Mode = Mode.Hand;
            t.SelectText.Click += (s, e) => pane.Mode = Mode.SelectText;
            t.Find.Click += (s, e) => FindText();

            pane.StateChanged += (s, e) => UpdateState();
        }

        /// <summary>The next zoom step above (dir = +1) or below (-1) the current zoom.</summary>
        private static double NextZoom(double current, int dir)
        {
            int pct = (int)Math.Round(current * 100);
            int i = dir > 0 ? Array.FindIndex(ZoomSteps, s => s > pct) : Array.FindLastIndex(ZoomSteps, s => s < pct);
            return ZoomSteps[i >= 0 ? i : dir > 0 ? ZoomSteps.Length - 1 : 0] / 100.0;
        }

        private void UpdateState()
        {
            var pane = PreviewPane;
            var n = ToolBars.Navigation;
            int count = pane.PageCount, cur = pane.CurrentPage;
            bool has = count > 0;
            n.LblPage.Text = has ? "Page " + (cur + 1) : "Page";
            n.LblOfPages.Text = "of " + count;
            n.GoFirst.Enabled = n.GoPrev.Enabled = has && cur > 0;
            n.GoNext.Enabled = n.GoLast.Enabled = has && cur < count - 1;
            n.HistoryPrev.Enabled = pane.CanGoBack;
            n.HistoryNext.Enabled = pane.CanGoForward;
            var f = ToolBars.File;
            var pdf = pane.ExportOptions.Pdf;
            f.Save.Enabled = has && (pdf == null || pdf.Enabled);
            f.Print.Enabled = has;
            f.Reflow.Enabled = f.PageSetup.Enabled = pane.Doc != null;
            var p = ToolBars.Page;
            p.Single.Checked = pane.PerRow == 1 && !pane.Continuous;
            p.Continuous.Checked = pane.PerRow == 1 && pane.Continuous;
            p.Facing.Checked = pane.PerRow == 2 && !pane.Continuous;
            p.FacingContinuous.Checked = pane.PerRow == 2 && pane.Continuous;
            ToolBars.Text.Hand.Checked = pane.Mode == Mode.Hand;
            ToolBars.Text.SelectText.Checked = pane.Mode == Mode.SelectText;
            var z = ToolBars.Zoom;
            z.ZoomInTool.Checked = pane.Mode == Mode.ZoomIn;
            z.ZoomOutTool.Checked = pane.Mode == Mode.ZoomOut;
            z.DropZoomFactor.Text = Math.Round(pane.Zoom * 100) + "%";
        }

        private void SaveAs()
        {
            using (var dlg = new SaveFileDialog { Filter = "PDF files (*.pdf)|*.pdf", DefaultExt = "pdf", AddExtension = true, OverwritePrompt = true })
            {
                if (dlg.ShowDialog(FindForm()) != DialogResult.OK) return;
                try
                {
                    new PdfExporter { Document = PreviewPane.Doc }.Export(dlg.FileName);
                    if (PreviewPane.ExportOptions.Pdf?.Preview == true)
                        try { System.Diagnostics.Process.Start(dlg.FileName); } catch { }
                }
                catch (Exception e)
                {
                    MessageBox.Show(FindForm(), "Could not save the document: " + e.Message, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        private void PrintDoc()
        {
            try
            {
                using (var pd = PreviewPane.Doc.CreatePrintDocument())
                using (var dlg = new PrintDialog { Document = pd, UseEXDialog = true })
                    if (dlg.ShowDialog(FindForm()) == DialogResult.OK) pd.Print();
            }
            catch (Exception e)
            {
                MessageBox.Show(FindForm(), "Could not print: " + e.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>Orientation and margins through the page setup dialog (margins in hundredths of an inch); the document is laid out anew.</summary>
        private void PageSetup()
        {
            var doc = PreviewPane.Doc;
            var ps = doc.PageLayout.PageSettings;
            var du = doc.DefaultUnit;
            Func<global::C1.C1Preview.Unit, int> hs = u => (int)Math.Round(u.ToPoints(du) / 0.72);
            try
            {
                var setup = new PageSettings { Landscape = ps.Landscape, Margins = new Margins(hs(ps.LeftMargin), hs(ps.RightMargin), hs(ps.TopMargin), hs(ps.BottomMargin)) };
                using (var dlg = new PageSetupDialog { PageSettings = setup, EnableMetric = false })
                {
                    if (dlg.ShowDialog(FindForm()) != DialogResult.OK) return;
                    var m = dlg.PageSettings.Margins;
                    ps.Landscape = dlg.PageSettings.Landscape;
                    Func<int, string> inch = v => (v / 100.0).ToString(CultureInfo.InvariantCulture) + "in";
                    ps.LeftMargin = inch(m.Left);
                    ps.RightMargin = inch(m.Right);
                    ps.TopMargin = inch(m.Top);
                    ps.BottomMargin = inch(m.Bottom);
                    doc.Reflow();
                }
            }
            catch (Exception e)
            {
                MessageBox.Show(FindForm(), "Page setup is not available: " + e.Message, "Page setup", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void FindText()
        {
            using (var form = new Form { Text = "Find", FormBorderStyle = FormBorderStyle.FixedDialog, MinimizeBox = false, MaximizeBox = false, ShowInTaskbar = false, StartPosition = FormStartPosition.CenterParent, ClientSize = new Size(330, 70) })
            {
                var box = new TextBox { Location = new Point(10, 10), Width = 220 };
                var caseBox = new CheckBox { Text = "Match case", Location = new Point(10, 40), AutoSize = true };
                var next = new Button { Text = "Find next", Location = new Point(240, 8), Width = 80 };
                var close = new Button { Text = "Close", Location = new Point(240, 38), Width = 80, DialogResult = DialogResult.Cancel };
                var status = new Label { Location = new Point(110, 42), AutoSize = true };
                next.Click += (s, e) =>
                {
                    int i = PreviewPane.Find(box.Text, caseBox.Checked);
                    status.Text = i < 0 ? "Not found" : "Page " + (i + 1);
                };
                form.Controls.AddRange(new Control[] { box, caseBox, next, close, status });
                form.AcceptButton = next;
                form.CancelButton = close;
                form.ShowDialog(FindForm());
            }
        }
    }
}
