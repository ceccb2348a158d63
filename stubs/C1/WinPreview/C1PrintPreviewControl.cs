using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Windows.Forms;
using C1.C1Preview;
using C1.C1Preview.Export;

namespace C1.Win.C1Preview
{
    /// <summary>A group of toolbar items on its own ToolStrip.</summary>
    public abstract class ToolBarBase
    {
        internal ToolBarBase(string name)
        {
            ToolStrip = new ToolStrip
            {
                Name = name,
                Dock = DockStyle.None,
                GripStyle = ToolStripGripStyle.Hidden,
                AutoSize = true,
                RenderMode = ToolStripRenderMode.System,
            };
        }

        public ToolStrip ToolStrip { get; }

        public bool Visible
        {
            get => ToolStrip.Visible;
            set => ToolStrip.Visible = value;
        }

        internal static ToolStripButton Button(string name, string tip, Glyphs.Kind glyph)
        {
            return new ToolStripButton
            {
                Name = name,
                ToolTipText = tip,
                Image = Glyphs.Make(glyph),
                DisplayStyle = ToolStripItemDisplayStyle.Image,
                ImageScaling = ToolStripItemImageScaling.None,
            };
        }
    }

    public class FileToolBar : ToolBarBase
    {
        internal FileToolBar() : base("fileStrip")
        {
            Open = Button("btnFileOpen", "Open (not available: documents are built by the program)", Glyphs.Kind.Open);
            Open.Enabled = false;
            Save = Button("btnFileSave", "Save as PDF or image", Glyphs.Kind.Save);
            Print = Button("btnPrint", "Print", Glyphs.Kind.Print);
            PageSetup = Button("btnPageSetup", "Page setup", Glyphs.Kind.PageSetup);
            Reflow = Button("btnReflow", "Reflow", Glyphs.Kind.Reflow);
            ToolStrip.Items.AddRange(new ToolStripItem[] { Open, Save, new ToolStripSeparator(), Print, PageSetup, Reflow });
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
            GoFirst = Button("btnGoFirst", "First page", Glyphs.Kind.First);
            GoPrev = Button("btnGoPrev", "Previous page", Glyphs.Kind.Prev);
            LblPage = new ToolStripLabel("Page") { Name = "lblPage" };
            PageNo = new ToolStripTextBox { Name = "txtPageNo" };
            PageNo.TextBox.MinimumSize = new Size(36, 0); // a width Mono's ToolStrip layout keeps
            LblOfPages = new ToolStripLabel("of 0") { Name = "lblOfPages" };
            GoNext = Button("btnGoNext", "Next page", Glyphs.Kind.Next);
            GoLast = Button("btnGoLast", "Last page", Glyphs.Kind.Last);
            HistoryPrev = Button("btnHistoryPrev", "Back", Glyphs.Kind.HistoryPrev);
            HistoryNext = Button("btnHistoryNext", "Forward", Glyphs.Kind.HistoryNext);
            ToolStrip.Items.AddRange(new ToolStripItem[] { GoFirst, GoPrev, LblPage, PageNo, LblOfPages, GoNext, GoLast, new ToolStripSeparator(), HistoryPrev, HistoryNext });
        }

        public ToolStripButton GoFirst { get; }
        public ToolStripButton GoPrev { get; }
        public ToolStripButton GoNext { get; }
        public ToolStripButton GoLast { get; }
        public ToolStripButton HistoryPrev { get; }
        public ToolStripButton HistoryNext { get; }
        public ToolStripLabel LblPage { get; }
        public ToolStripTextBox PageNo { get; }
        public ToolStripLabel LblOfPages { get; }
    }

    public class PageToolBar : ToolBarBase
    {
        internal PageToolBar() : base("pageStrip")
        {
            Single = Button("btnPageSingle", "Single page", Glyphs.Kind.Single);
            Continuous = Button("btnPageContinuous", "Continuous", Glyphs.Kind.Continuous);
            Facing = Button("btnPageFacing", "Facing pages", Glyphs.Kind.Facing);
            FacingContinuous = Button("btnPageFacingContinuous", "Facing pages, continuous", Glyphs.Kind.FacingContinuous);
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
            Hand = Button("btnHandTool", "Hand tool: drag to scroll", Glyphs.Kind.Hand);
            SelectText = Button("btnSelectTextTool", "Text tool: click a line to copy it", Glyphs.Kind.SelectText);
            Find = Button("btnFind", "Find text", Glyphs.Kind.Find);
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
            ZoomInTool = new ToolStripMenuItem("Zoom in tool") { Name = "itemZoomInTool", Image = Glyphs.Make(Glyphs.Kind.ZoomIn) };
            ZoomOutTool = new ToolStripMenuItem("Zoom out tool") { Name = "itemZoomOutTool", Image = Glyphs.Make(Glyphs.Kind.ZoomOut) };
            ZoomTool = new ToolStripDropDownButton { Name = "btnZoomTool", ToolTipText = "Zoom tool: click the page", Image = Glyphs.Make(Glyphs.Kind.Zoom), DisplayStyle = ToolStripItemDisplayStyle.Image };
            ZoomTool.DropDownItems.AddRange(new ToolStripItem[] { ZoomInTool, ZoomOutTool });
            ZoomOut = Button("btnZoomOut", "Zoom out", Glyphs.Kind.ZoomOut);
            ZoomFactor = new ToolStripTextBox { Name = "txtZoomFactor" };
            ZoomFactor.TextBox.MinimumSize = new Size(48, 0);
            DropZoomFactor = new ToolStripDropDownButton { Name = "dropZoomFactor", ToolTipText = "Zoom", DisplayStyle = ToolStripItemDisplayStyle.None };
            ZoomIn = Button("btnZoomIn", "Zoom in", Glyphs.Kind.ZoomIn);
            ToolStrip.Items.AddRange(new ToolStripItem[] { ZoomTool, ZoomOut, ZoomFactor, DropZoomFactor, ZoomIn });
        }

        public ToolStripDropDownButton ZoomTool { get; }
        public ToolStripMenuItem ZoomInTool { get; }
        public ToolStripMenuItem ZoomOutTool { get; }
        public ToolStripButton ZoomIn { get; }
        public ToolStripButton ZoomOut { get; }
        public ToolStripTextBox ZoomFactor { get; }
        public ToolStripDropDownButton DropZoomFactor { get; }
    }

    public class PreviewToolBars
    {
        internal PreviewToolBars()
        {
            File = new FileToolBar();
            Navigation = new NavigationToolBar();
            Zoom = new ZoomToolBar();
            Page = new PageToolBar();
            Text = new TextToolBar();
        }

        public FileToolBar File { get; }
        public NavigationToolBar Navigation { get; }
        public ZoomToolBar Zoom { get; }
        public PageToolBar Page { get; }
        public TextToolBar Text { get; }

        internal ToolBarBase[] All => new ToolBarBase[] { File, Navigation, Zoom, Page, Text };
    }

    /// <summary>
    /// A preview of a C1PrintDocument: the toolbars (file, navigation, zoom, page layout, text)
    /// above a <see cref="C1PreviewPane"/>.
    /// </summary>
    public class C1PrintPreviewControl : Panel, ISupportInitialize
    {
        private readonly Panel _strips;
        private int _initCount;
        private static readonly int[] ZoomSteps = { 10, 25, 50, 75, 100, 125, 150, 200, 300, 400, 800 };

        public C1PrintPreviewControl()
        {
            ToolBars = new PreviewToolBars();
            PreviewPane = new C1PreviewPane { Dock = DockStyle.Fill, Name = "previewPane" };
            _strips = new Panel { Dock = DockStyle.Top, Height = 27, Name = "toolStripsPanel" };
            foreach (var tb in ToolBars.All) _strips.Controls.Add(tb.ToolStrip);
            _strips.Layout += (s, e) => LayoutStrips();
            Controls.Add(PreviewPane);
            Controls.Add(_strips);
            Wire();
            UpdateState();
        }

        public C1PreviewPane PreviewPane { get; }
        public PreviewToolBars ToolBars { get; }

        /// <summary>The document shown (same as PreviewPane.Document).</summary>
        [DefaultValue(null)]
        public object Document
        {
            get => PreviewPane.Document;
            set => PreviewPane.Document = value;
        }

        private C1PrintDocument Doc => PreviewPane.Document as C1PrintDocument;

        public void BeginInit()
        {
            _initCount++;
            PreviewPane.BeginInit();
        }

        public void EndInit()
        {
            if (_initCount > 0) _initCount--;
            PreviewPane.EndInit();
            if (_initCount == 0) { EnsureZoomItems(); UpdateState(); }
        }

        private void LayoutStrips()
        {
            int x = 0, h = 0;
            foreach (var tb in ToolBars.All)
            {
                var ts = tb.ToolStrip;
                if (!ts.Visible) continue;
                ts.Location = new Point(x, 0);
                x += ts.Width + 2;
                h = Math.Max(h, ts.Height);
            }
            if (h > 0 && _strips.Height != h + 2) _strips.Height = h + 2;
        }

        private void EnsureZoomItems()
        {
            var z = ToolBars.Zoom;
            if (!z.ZoomTool.DropDownItems.Contains(z.ZoomInTool)) z.ZoomTool.DropDownItems.Add(z.ZoomInTool);
            if (!z.ZoomTool.DropDownItems.Contains(z.ZoomOutTool)) z.ZoomTool.DropDownItems.Add(z.ZoomOutTool);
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
            f.Reflow.Click += (s, e) => Doc?.Reflow();

            n.GoFirst.Click += (s, e) => pane.GoFirst();
            n.GoPrev.Click += (s, e) => pane.GoPrev();
            n.GoNext.Click += (s, e) => pane.GoNext();
            n.GoLast.Click += (s, e) => pane.GoLast();
            n.HistoryPrev.Click += (s, e) => pane.HistoryPrev();
            n.HistoryNext.Click += (s, e) => pane.HistoryNext();
            n.PageNo.KeyDown += (s, e) =>
            {
                if (e.KeyCode != Keys.Enter) return;
                int no;
                if (int.TryParse(n.PageNo.Text.Trim(), out no)) pane.GoToPage(no - 1);
                UpdateState();
                e.Handled = true;
            };

            z.ZoomIn.Click += (s, e) => pane.ZoomFactor = NextZoom(pane.EffectiveZoom, +1);
            z.ZoomOut.Click += (s, e) => pane.ZoomFactor = NextZoom(pane.EffectiveZoom, -1);
            z.ZoomInTool.Click += (s, e) => pane.MouseMode = MouseModeEnum.ZoomIn;
            z.ZoomOutTool.Click += (s, e) => pane.MouseMode = MouseModeEnum.ZoomOut;
            foreach (int pct in ZoomSteps)
            {
                int v = pct;
                z.DropZoomFactor.DropDownItems.Add(new ToolStripMenuItem(v + "%", null, (s, e) => pane.ZoomFactor = v / 100.0));
            }
            z.DropZoomFactor.DropDownItems.Add(new ToolStripSeparator());
            z.DropZoomFactor.DropDownItems.Add(new ToolStripMenuItem("Actual size", null, (s, e) => pane.ZoomMode = ZoomModeEnum.ActualSize));
            z.DropZoomFactor.DropDownItems.Add(new ToolStripMenuItem("Page width", null, (s, e) => pane.ZoomMode = ZoomModeEnum.PageWidth));
            z.DropZoomFactor.DropDownItems.Add(new ToolStripMenuItem("Whole page", null, (s, e) => pane.ZoomMode = ZoomModeEnum.WholePage));
            z.ZoomFactor.KeyDown += (s, e) =>
            {
                if (e.KeyCode != Keys.Enter) return;
                double v;
                string txt = z.ZoomFactor.Text.Replace("%", "").Trim();
                if (double.TryParse(txt, NumberStyles.Float, CultureInfo.CurrentCulture, out v) && v > 0) pane.ZoomFactor = v / 100.0;
                UpdateState();
                e.Handled = true;
            };

            p.Single.Click += (s, e) => pane.PagesLayout = PagesLayoutEnum.SinglePage;
            p.Continuous.Click += (s, e) => pane.PagesLayout = PagesLayoutEnum.Continuous;
            p.Facing.Click += (s, e) => pane.PagesLayout = PagesLayoutEnum.TwoUp;
            p.FacingContinuous.Click += (s, e) => pane.PagesLayout = PagesLayoutEnum.TwoUpContinuous;

            t.Hand.Click += (s, e) => pane.MouseMode = MouseModeEnum.Hand;
            t.SelectText.Click += (s, e) => pane.MouseMode = MouseModeEnum.SelectText;
            t.Find.Click += (s, e) => FindText();

            pane.PageChanged += (s, e) => UpdateState();
            pane.ZoomChanged += (s, e) => UpdateState();
            pane.ViewChanged += (s, e) => UpdateState();
            pane.DocumentPagesChanged += (s, e) => UpdateState();
            pane.Resize += (s, e) => UpdateZoomText();
        }

        private static double NextZoom(double current, int dir)
        {
            int pct = (int)Math.Round(current * 100);
            if (dir > 0)
            {
                foreach (int s in ZoomSteps) if (s > pct) return s / 100.0;
                return ZoomSteps[ZoomSteps.Length - 1] / 100.0;
            }
            for (int i = ZoomSteps.Length - 1; i >= 0; i--) if (ZoomSteps[i] < pct) return ZoomSteps[i] / 100.0;
            return ZoomSteps[0] / 100.0;
        }

        private void UpdateZoomText()
        {
            SetBoxText(ToolBars.Zoom.ZoomFactor, Math.Round(PreviewPane.EffectiveZoom * 100) + "%");
        }

        private static void SetBoxText(ToolStripTextBox box, string text)
        {
            if (box.Text == text) return;
            box.Text = text;
            // Keep the start of the text in view (Mono's TextBox may leave it scrolled).
            box.TextBox.SelectionStart = 0;
            box.TextBox.SelectionLength = 0;
        }

        private void UpdateState()
        {
            var pane = PreviewPane;
            var n = ToolBars.Navigation;
            int count = pane.PageCount;
            int cur = pane.StartPageIndex;
            bool has = count > 0;
            SetBoxText(n.PageNo, has ? (cur + 1).ToString(CultureInfo.InvariantCulture) : "");
            n.LblOfPages.Text = "of " + count;
            n.GoFirst.Enabled = n.GoPrev.Enabled = has && cur > 0;
            n.GoNext.Enabled = n.GoLast.Enabled = has && cur < count - 1;
            n.HistoryPrev.Enabled = pane.CanGoHistoryPrev;
            n.HistoryNext.Enabled = pane.CanGoHistoryNext;
            var f = ToolBars.File;
            f.Save.Enabled = f.Print.Enabled = has;
            f.Reflow.Enabled = f.PageSetup.Enabled = Doc != null;
            var p = ToolBars.Page;
            p.Single.Checked = pane.PagesLayout == PagesLayoutEnum.SinglePage;
            p.Continuous.Checked = pane.PagesLayout == PagesLayoutEnum.Continuous;
            p.Facing.Checked = pane.PagesLayout == PagesLayoutEnum.TwoUp;
            p.FacingContinuous.Checked = pane.PagesLayout == PagesLayoutEnum.TwoUpContinuous;
            var t = ToolBars.Text;
            t.Hand.Checked = pane.MouseMode == MouseModeEnum.Hand;
            t.SelectText.Checked = pane.MouseMode == MouseModeEnum.SelectText;
            var z = ToolBars.Zoom;
            z.ZoomInTool.Checked = pane.MouseMode == MouseModeEnum.ZoomIn;
            z.ZoomOutTool.Checked = pane.MouseMode == MouseModeEnum.ZoomOut;
            UpdateZoomText();
        }

        private void SaveAs()
        {
            var doc = Doc;
            if (doc == null) return;
            using (var dlg = new SaveFileDialog())
            {
                dlg.Filter = "PDF files (*.pdf)|*.pdf|PNG images (*.png)|*.png|JPEG images (*.jpg)|*.jpg";
                dlg.DefaultExt = "pdf";
                dlg.AddExtension = true;
                dlg.OverwritePrompt = true;
                if (dlg.ShowDialog(FindForm()) != DialogResult.OK) return;
                try
                {
                    var ex = Exporter.ForFile(dlg.FileName);
                    ex.Document = doc;
                    ex.Export(dlg.FileName);
                    var opt = PreviewPane.ExportOptions[ex is PdfExporter ? "Pdf" : "Image"];
                    if (opt != null && opt.Preview)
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
            var doc = Doc;
            if (doc == null) return;
            try
            {
                using (var pd = doc.CreatePrintDocument())
                using (var dlg = new PrintDialog { Document = pd, AllowSomePages = true, UseEXDialog = true })
                {
                    dlg.PrinterSettings.MinimumPage = 1;
                    dlg.PrinterSettings.MaximumPage = Math.Max(1, doc.PageCount);
                    dlg.PrinterSettings.FromPage = 1;
                    dlg.PrinterSettings.ToPage = Math.Max(1, doc.PageCount);
                    if (dlg.ShowDialog(FindForm()) == DialogResult.OK) pd.Print();
                }
            }
            catch (Exception e)
            {
                MessageBox.Show(FindForm(), "Could not print: " + e.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void PageSetup()
        {
            var doc = Doc;
            if (doc == null) return;
            try
            {
                var ps = doc.PageLayout.PageSettings.ToPageSettings();
                using (var dlg = new PageSetupDialog { PageSettings = ps, EnableMetric = false })
                {
                    if (dlg.ShowDialog(FindForm()) != DialogResult.OK) return;
                    doc.PageLayout.PageSettings.AssignFrom(dlg.PageSettings);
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
            using (var form = new Form
            {
                Text = "Find",
                FormBorderStyle = FormBorderStyle.FixedDialog,
                MinimizeBox = false,
                MaximizeBox = false,
                ShowInTaskbar = false,
                StartPosition = FormStartPosition.CenterParent,
                ClientSize = new Size(330, 70),
            })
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
