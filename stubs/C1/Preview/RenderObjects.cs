using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

namespace C1.C1Preview
{
    /// <summary>
    /// Base of everything that can be put into a document. Objects flow from top to bottom in
    /// their container; an explicit X moves an object right inside its container, an explicit Y
    /// places it at that distance from the top of the container's part of the current page
    /// without moving the objects that follow it up.
    /// </summary>
    public abstract class RenderObject
    {
        private Style _style;
        internal Unit? _x, _y, _width, _height;

        public Style Style => _style ?? (_style = new Style());
        public string Name { get; set; }
        public bool Visible { get; set; } = true;
        public object UserData { get; set; }
        public RenderObject Parent { get; internal set; }

        public Unit X { get => _x ?? Unit.Auto; set => _x = value; }
        public Unit Y { get => _y ?? Unit.Auto; set => _y = value; }
        public Unit Width { get => _width ?? Unit.Auto; set => _width = value; }
        public Unit Height { get => _height ?? Unit.Auto; set => _height = value; }

        public BreakEnum BreakBefore { get; set; }
        public BreakEnum BreakAfter { get; set; }

        internal Style RawStyle => _style;

        // ---- layout -------------------------------------------------------------------------

        /// <summary>Content width when Width was never set (the parent's width for most objects).</summary>
        internal virtual double DefaultContentWidth(LayoutCtx ctx, Look look, double avail) => avail;

        /// <summary>Content width for Width = "auto" (the natural width of the content).</summary>
        internal virtual double NaturalContentWidth(LayoutCtx ctx, Look look, double avail) => avail;

        /// <summary>Adds the slices of the object's content (inside spacing, borders and padding).</summary>
        internal abstract void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output);

        internal Look ResolveLook(Look ambient) => Look.Resolve(ambient, new[] { _style });

        /// <summary>
        /// Lays the object out in a column starting at <paramref name="left"/> and
        /// <paramref name="avail"/> points wide, adding its slices to <paramref name="output"/>.
        /// </summary>
        internal void LayoutBlock(LayoutCtx ctx, Look ambient, double left, double avail, Decor parent, List<Decor> decors, List<Slice> output)
        {
            if (!Visible) return;
            var du = ctx.DU;
            Look look = ResolveLook(ambient);
            double insH = look.InsetLeft + look.InsetRight;
            double insV = look.InsetTop + look.InsetBottom;
            double x = left;
            if (_x.HasValue && !_x.Value.IsAuto) x = left + _x.Value.ToPoints(du, avail);

            double availContent = Math.Max(0, avail - insH);
            double cw;
            if (!_width.HasValue) cw = DefaultContentWidth(ctx, look, availContent);
            else if (_width.Value.IsAuto) cw = NaturalContentWidth(ctx, look, availContent);
            else cw = Math.Max(0, _width.Value.ToPoints(du, avail) - insH);

            var decor = new Decor { Depth = decors.Count, Left = x, Width = cw + insH, Look = look };
            var inner = new List<Decor>(decors) { decor };
            int start = output.Count;

            var top = new Slice { Height = look.InsetTop, KeepWithNext = true, Decors = inner, Owner = this };
            top.BreakBefore = BreakBefore == BreakEnum.Page;
            output.Add(top);

            var content = new List<Slice>();
            LayoutContent(ctx, look, x + look.InsetLeft, cw, decor, inner, content);

            if (_height.HasValue && !_height.Value.IsAuto)
            {
                double ch = Math.Max(0, _height.Value.ToPoints(du, ctx.BodyHeight) - insV);
                double sum = 0;
                foreach (var s in content) sum += s.Height;
                if (sum < ch) content.Add(new Slice { Height = ch - sum, Decors = inner, Owner = this });
                foreach (var s in content) s.KeepWithNext = true;
            }
            if (content.Count > 0) content[content.Count - 1].KeepWithNext = true;
            output.AddRange(content);

            var bottom = new Slice { Height = look.InsetBottom, Decors = inner, Owner = this };
            bottom.BreakAfter = BreakAfter == BreakEnum.Page;
            output.Add(bottom);

            decor.FirstSlice = top;
            decor.LastSlice = bottom;

            if (_y.HasValue && !_y.Value.IsAuto)
            {
                int run = ctx.NextAbsRun();
                double ay = _y.Value.ToPoints(du, ctx.BodyHeight);
                for (int i = start; i < output.Count; i++)
                {
                    output[i].AbsRun = run;
                    output[i].AbsY = ay;
                    output[i].AbsAnchor = parent;
                }
            }
        }
    }

    /// <summary>The children of a RenderArea (or of the document body).</summary>
    public class RenderObjectCollection : IEnumerable<RenderObject>
    {
        private readonly List<RenderObject> _items = new List<RenderObject>();
        private readonly RenderObject _owner;

        internal RenderObjectCollection(RenderObject owner) { _owner = owner; }

        public int Count => _items.Count;
        public RenderObject this[int index] => _items[index];

        public int Add(RenderObject ro)
        {
            if (ro == null) throw new ArgumentNullException(nameof(ro));
            ro.Parent = _owner;
            _items.Add(ro);
            return _items.Count - 1;
        }

        public void AddRange(IEnumerable<RenderObject> objects)
        {
            foreach (var o in objects) Add(o);
        }

        public void Insert(int index, RenderObject ro)
        {
            ro.Parent = _owner;
            _items.Insert(index, ro);
        }

        public bool Remove(RenderObject ro)
        {
            bool r = _items.Remove(ro);
            if (r) ro.Parent = null;
            return r;
        }

        public void RemoveAt(int index)
        {
            _items[index].Parent = null;
            _items.RemoveAt(index);
        }

        public void Clear()
        {
            foreach (var i in _items) i.Parent = null;
            _items.Clear();
        }

        public bool Contains(RenderObject ro) => _items.Contains(ro);
        public int IndexOf(RenderObject ro) => _items.IndexOf(ro);

        public IEnumerator<RenderObject> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    /// <summary>A container whose children are laid out top to bottom.</summary>
    public class RenderArea : RenderObject
    {
        public RenderArea() { Children = new RenderObjectCollection(this); }

        public RenderObjectCollection Children { get; }

        internal override double NaturalContentWidth(LayoutCtx ctx, Look look, double avail)
        {
            // The widest child, laid out alone.
            double w = 0;
            foreach (var c in Children)
            {
                if (!c.Visible) continue;
                var cl = c.ResolveLook(look);
                double ins = cl.InsetLeft + cl.InsetRight;
                double cw;
                if (!c._width.HasValue) cw = c.DefaultContentWidth(ctx, cl, Math.Max(0, avail - ins));
                else if (c._width.Value.IsAuto) cw = c.NaturalContentWidth(ctx, cl, Math.Max(0, avail - ins));
                else cw = c._width.Value.ToPoints(ctx.DU, avail) - ins;
                double x = c._x.HasValue && !c._x.Value.IsAuto ? c._x.Value.ToPoints(ctx.DU, avail) : 0;
                w = Math.Max(w, x + cw + ins);
            }
            return Math.Min(w, avail);
        }

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output)
        {
            foreach (var c in Children)
                c.LayoutBlock(ctx, look, left, width, self, decors, output);
        }
    }

    /// <summary>An empty object, used mostly to carry a page break.</summary>
    public class RenderEmpty : RenderObject
    {
        public RenderEmpty() { }
        public RenderEmpty(Unit height) { Height = height; }

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output) { }
    }

    /// <summary>Base of the text objects: lays text out line by line.</summary>
    public abstract class RenderTextBase : RenderObject
    {
        internal abstract List<TextRun> GetRuns(Look look);

        internal override double NaturalContentWidth(LayoutCtx ctx, Look look, double avail) =>
            Math.Min(avail, TextEngine.NaturalWidth(GetRuns(look)));

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output)
        {
            var runs = GetRuns(look);
            if (runs.Count == 0) return;
            TextBlock block = TextEngine.Layout(runs, width, look.WordWrap, look.AlignHorz);
            foreach (var line in block.Lines)
            {
                var one = new TextBlock { LayoutWidth = block.LayoutWidth, Align = block.Align, Height = line.Height, MaxLineWidth = line.Width };
                line.Y = 0;
                one.Lines.Add(line);
                output.Add(new Slice
                {
                    Height = line.Height,
                    Decors = decors,
                    Owner = this,
                    Draw = (ops, y, info) => DrawText.Add(ops, one, left, y, width, line.Height, AlignVertEnum.Top, 0, null),
                });
            }
        }
    }

    /// <summary>A block of text in a single style.</summary>
    public class RenderText : RenderTextBase
    {
        public RenderText() { }
        public RenderText(string text) { Text = text; }
        public RenderText(string text, Style style) : this(text)
        {
            if (style != null) Style.Parent = style;
        }
        public RenderText(string text, Font font) : this(text) { Style.Font = font; }
        public RenderText(string text, Font font, Color textColor) : this(text, font) { Style.TextColor = textColor; }
        public RenderText(string text, AlignHorzEnum horzAlignment) : this(text) { Style.TextAlignHorz = horzAlignment; }

        public string Text { get; set; } = "";

        internal override List<TextRun> GetRuns(Look look) =>
            new List<TextRun> { new TextRun(Text ?? "", look.Font, look.TextColor) };
    }

    /// <summary>A paragraph: a sequence of text pieces, each in its own style, wrapped together.</summary>
    public class RenderParagraph : RenderTextBase
    {
        public RenderParagraph() { Content = new ParagraphObjectCollection(); }
        public RenderParagraph(string text) : this() { Content.AddText(text); }

        public ParagraphObjectCollection Content { get; }

        internal override List<TextRun> GetRuns(Look look)
        {
            var runs = new List<TextRun>();
            foreach (var po in Content)
            {
                var pt = po as ParagraphText;
                if (pt == null) continue;
                Look k = Look.Resolve(look, new[] { po.RawStyle });
                runs.Add(new TextRun(pt.Text, k.Font, k.TextColor));
            }
            return runs;
        }
    }

    /// <summary>A piece of a paragraph.</summary>
    public abstract class ParagraphObject
    {
        private Style _style;
        public Style Style => _style ?? (_style = new Style());
        internal Style RawStyle => _style;
    }

    public class ParagraphText : ParagraphObject
    {
        public ParagraphText() { }
        public ParagraphText(string text) { Text = text; }
        public string Text { get; set; } = "";
    }

    public class ParagraphObjectCollection : IEnumerable<ParagraphObject>
    {
        private readonly List<ParagraphObject> _items = new List<ParagraphObject>();

        public int Count => _items.Count;
        public ParagraphObject this[int index] => _items[index];

        public int Add(ParagraphObject po)
        {
            _items.Add(po);
            return _items.Count - 1;
        }

        public ParagraphText AddText(string text)
        {
            var t = new ParagraphText(text ?? "");
            _items.Add(t);
            return t;
        }

        public ParagraphText AddText(string text, Style style)
        {
            var t = AddText(text);
            if (style != null) t.Style.Parent = style;
            return t;
        }

        public ParagraphText AddText(string text, Font font)
        {
            var t = AddText(text);
            t.Style.Font = font;
            return t;
        }

        public ParagraphText AddText(string text, Color textColor)
        {
            var t = AddText(text);
            t.Style.TextColor = textColor;
            return t;
        }

        public ParagraphText AddText(string text, Font font, Color textColor)
        {
            var t = AddText(text, font);
            t.Style.TextColor = textColor;
            return t;
        }

        public void Clear() => _items.Clear();
        public void RemoveAt(int index) => _items.RemoveAt(index);

        public IEnumerator<ParagraphObject> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    /// <summary>
    /// An image at its natural size (from its pixel size and resolution), scaled down to fit the
    /// available width and the page's body height; an explicit Width and/or Height scale it.
    /// </summary>
    public class RenderImage : RenderObject
    {
        public RenderImage() { }
        public RenderImage(Image image) { Image = image; }
        public RenderImage(Image image, Style style) : this(image)
        {
            if (style != null) Style.Parent = style;
        }

        public Image Image { get; set; }

        internal static SizeF NaturalSize(Image img)
        {
            if (img == null) return SizeF.Empty;
            float dx = img.HorizontalResolution > 1 ? img.HorizontalResolution : 96f;
            float dy = img.VerticalResolution > 1 ? img.VerticalResolution : 96f;
            return new SizeF(img.Width / dx * 72f, img.Height / dy * 72f);
        }

        private double Fit(LayoutCtx ctx, double avail)
        {
            var n = NaturalSize(Image);
            if (n.Width <= 0) return 0;
            double w = Math.Min(n.Width, avail);
            double h = n.Height * w / n.Width;
            if (!_height.HasValue && ctx.BodyHeight > 0 && h > ctx.BodyHeight) w = w * ctx.BodyHeight / h;
            return w;
        }

        internal override double DefaultContentWidth(LayoutCtx ctx, Look look, double avail)
        {
            if (_height.HasValue && !_height.Value.IsAuto)
            {
                var n = NaturalSize(Image);
                if (n.Height <= 0) return 0;
                double h = _height.Value.ToPoints(ctx.DU, ctx.BodyHeight) - look.InsetTop - look.InsetBottom;
                return Math.Min(avail, n.Width * h / n.Height);
            }
            return Fit(ctx, avail);
        }

        internal override double NaturalContentWidth(LayoutCtx ctx, Look look, double avail) => DefaultContentWidth(ctx, look, avail);

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output)
        {
            var img = Image;
            var n = NaturalSize(img);
            if (img == null || n.Width <= 0 || n.Height <= 0) return;
            double h;
            if (_height.HasValue && !_height.Value.IsAuto)
                h = Math.Max(0, _height.Value.ToPoints(ctx.DU, ctx.BodyHeight) - look.InsetTop - look.InsetBottom);
            else
                h = n.Height * width / n.Width;
            double w = width;
            output.Add(new Slice
            {
                Height = h,
                Decors = decors,
                Owner = this,
                Draw = (ops, y, info) => ops.Add(new ImageOp(img, new RectangleF((float)left, (float)y, (float)w, (float)h))),
            });
        }
    }
}
