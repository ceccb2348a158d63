// C1.C1Preview render objects: the base class, areas, empty objects, paragraphs and images.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

namespace C1.C1Preview
{
    /// <summary>
    /// Base of everything that can be put into a document. Objects flow from top to bottom in
    /// their container; an explicit X moves an object right inside its container, an explicit Y
    /// places it that far below the top of the current page's body, without moving the objects
    /// that follow it up.
    /// </summary>
    public abstract class RenderObject
    {
        private Style _style;
        internal Unit? _x, _y, _width;

        public Style Style => _style ?? (_style = new Style());
        public Unit X { get => _x ?? 0; set => _x = value; }
        public Unit Y { get => _y ?? 0; set => _y = value; }
        /// <summary>An explicit width; unset or "auto", the object takes its default width.</summary>
        public Unit Width { get => _width ?? "auto"; set => _width = value; }
        public BreakEnum BreakAfter { get; set; }

        internal Style RawStyle => _style;

        /// <summary>Content width when Width is unset or auto (the parent's width for most objects).</summary>
        internal virtual double DefaultContentWidth(LayoutCtx ctx, Look look, double avail) => avail;

        /// <summary>Adds the slices of the object's content (below its spacing and top border).</summary>
        internal abstract void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output);

        /// <summary>
        /// Lays the object out in a column starting at <paramref name="left"/> and
        /// <paramref name="avail"/> points wide, adding its slices to <paramref name="output"/>.
        /// </summary>
        internal void LayoutBlock(LayoutCtx ctx, Look ambient, double left, double avail, List<Decor> decors, List<Slice> output)
        {
            var du = ctx.DU;
            Look look = Look.Resolve(ambient, _style);
            double x = left + (_x?.ToPoints(du) ?? 0);
            double cw = _width.HasValue && !_width.Value.IsAuto ? _width.Value.ToPoints(du) : DefaultContentWidth(ctx, look, avail);

            var decor = new Decor { Depth = decors.Count, Left = x, Width = cw, Look = look };
            var inner = new List<Decor>(decors) { decor };
            int start = output.Count;

            var top = new Slice { Height = look.InsetTop, KeepWithNext = true, Decors = inner, Owner = this };
            output.Add(top);
            var content = new List<Slice>();
            LayoutContent(ctx, look, x, cw, decor, inner, content);
            if (content.Count > 0) content[content.Count - 1].KeepWithNext = true;
            output.AddRange(content);
            var bottom = new Slice { Height = look.InsetBottom, Decors = inner, Owner = this, BreakAfter = BreakAfter == BreakEnum.Page };
            output.Add(bottom);
            decor.FirstSlice = top;
            decor.LastSlice = bottom;

            if (_y.HasValue)
            {
                int run = ctx.NextAbsRun();
                for (int i = start; i < output.Count; i++)
                {
                    output[i].AbsRun = run;
                    output[i].AbsY = _y.Value.ToPoints(du);
                }
            }
        }
    }

    /// <summary>The children of a RenderArea (or of the document body).</summary>
    public class RenderObjectCollection : IEnumerable<RenderObject>
    {
        private readonly List<RenderObject> _items = new List<RenderObject>();

        public int Add(RenderObject ro)
        {
            _items.Add(ro);
            return _items.Count - 1;
        }

        public IEnumerator<RenderObject> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    /// <summary>A container whose children are laid out top to bottom.</summary>
    public class RenderArea : RenderObject
    {
        public RenderObjectCollection Children { get; } = new RenderObjectCollection();

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output)
        {
            foreach (var c in Children) c.LayoutBlock(ctx, look, left, width, decors, output);
        }
    }

    /// <summary>An empty object, used to carry a page break.</summary>
    public class RenderEmpty : RenderObject
    {
        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output) { }
    }

    /// <summary>A paragraph: its pieces of text, wrapped together in the paragraph's style.</summary>
    public class RenderParagraph : RenderObject
    {
        public ParagraphObjectCollection Content { get; } = new ParagraphObjectCollection();

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output)
        {
            if (Content.Pieces.Count == 0) return;
            TextBlock block = TextEngine.Layout(string.Concat(Content.Pieces), look.Font, look.TextColor, width, true, look.AlignHorz);
            foreach (var text in block.Lines)
            {
                var one = new TextBlock { Font = block.Font, Color = block.Color, Align = block.Align, LayoutWidth = width };
                one.Lines.Add(text);
                output.Add(new Slice
                {
                    Height = one.Height,
                    Decors = decors,
                    Owner = this,
                    Draw = (ops, y, first) => DrawText.Add(ops, one, left, y, width, one.Height, AlignVertEnum.Top, 0, null),
                });
            }
        }
    }

    /// <summary>The text of a paragraph.</summary>
    public class ParagraphObjectCollection
    {
        internal readonly List<string> Pieces = new List<string>();

        public void AddText(string text) => Pieces.Add(text);
    }

    /// <summary>
    /// An image at its natural size (from its pixel size and resolution), scaled down to fit the
    /// available width and the page's body height.
    /// </summary>
    public class RenderImage : RenderObject
    {
        private readonly Image _image;

        public RenderImage(Image image) { _image = image; }

        internal static SizeF NaturalSize(Image img)
        {
            if (img == null) return SizeF.Empty;
            float dx = img.HorizontalResolution > 1 ? img.HorizontalResolution : 96f;
            float dy = img.VerticalResolution > 1 ? img.VerticalResolution : 96f;
            return new SizeF(img.Width / dx * 72f, img.Height / dy * 72f);
        }

        internal override double DefaultContentWidth(LayoutCtx ctx, Look look, double avail)
        {
            var n = NaturalSize(_image);
            if (n.Width <= 0) return 0;
            double w = Math.Min(n.Width, avail);
            double h = n.Height * w / n.Width;
            return ctx.BodyHeight > 0 && h > ctx.BodyHeight ? w * ctx.BodyHeight / h : w;
        }

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output)
        {
            var n = NaturalSize(_image);
            if (n.Width <= 0 || n.Height <= 0) return;
            double h = n.Height * width / n.Width;
            var r = new RectangleF((float)left, 0, (float)width, (float)h);
            output.Add(new Slice
            {
                Height = h,
                Decors = decors,
                Owner = this,
                Draw = (ops, y, first) => ops.Add(new ImageOp(_image, new RectangleF(r.X, (float)y, r.Width, r.Height))),
            });
        }
    }
}
