// Style-only types: values are kept as set; the painter and the Excel writer read some of them.
using System;
using System.Drawing;

namespace FarPoint.Win
{
    /// <summary>Border drawn around a cell.</summary>
    [Serializable]
    public abstract class Border
    {
        public virtual Color Color { get; set; }
        internal abstract void Paint(Graphics g, Rectangle r);
    }

    /// <summary>A solid line border; Left/Top/Right/Bottom choose the sides.</summary>
    [Serializable]
    public class LineBorder : Border
    {
        public LineBorder() : this(Color.Black) { }
        public LineBorder(Color color) : this(color, 1) { }
        public LineBorder(Color color, int thickness) : this(color, thickness, true, true, true, true) { }
        public LineBorder(Color color, int thickness, bool left, bool top, bool right, bool bottom)
        {
            Color = color; Thickness = thickness; Left = left; Top = top; Right = right; Bottom = bottom;
        }
        public int Thickness { get; set; }
        public bool Left { get; set; }
        public bool Top { get; set; }
        public bool Right { get; set; }
        public bool Bottom { get; set; }

        internal override void Paint(Graphics g, Rectangle r)
        {
            int t = Math.Max(1, Thickness);
            using (var b = new SolidBrush(Color))
            {
                if (Left) g.FillRectangle(b, r.Left, r.Top, t, r.Height);
                if (Top) g.FillRectangle(b, r.Left, r.Top, r.Width, t);
                if (Right) g.FillRectangle(b, r.Right - t, r.Top, t, r.Height);
                if (Bottom) g.FillRectangle(b, r.Left, r.Bottom - t, r.Width, t);
            }
        }
    }
}

namespace FarPoint.Win.Spread
{
    /// <summary>A set of appearance settings; unset members are Color.Empty / null.</summary>
    [Serializable]
    public class StyleInfo
    {
        internal Action Changed;
        private Color backColor, foreColor, noteIndicatorColor;
        private Font font;
        private CellHorizontalAlignment horizontalAlignment;
        private CellVerticalAlignment verticalAlignment;
        private CellType.ICellType cellType;
        private Border border;

        public StyleInfo() { }
        public StyleInfo(string name) { Name = name; }

        private void OnChanged() { Changed?.Invoke(); }

        public string Name { get; set; }
        public string Parent { get; set; }
        public Color BackColor { get { return backColor; } set { backColor = value; OnChanged(); } }
        public Color ForeColor { get { return foreColor; } set { foreColor = value; OnChanged(); } }
        public Color NoteIndicatorColor { get { return noteIndicatorColor; } set { noteIndicatorColor = value; } }
        public Font Font { get { return font; } set { font = value; OnChanged(); } }
        public CellHorizontalAlignment HorizontalAlignment { get { return horizontalAlignment; } set { horizontalAlignment = value; OnChanged(); } }
        public CellVerticalAlignment VerticalAlignment { get { return verticalAlignment; } set { verticalAlignment = value; OnChanged(); } }
        public CellType.ICellType CellType { get { return cellType; } set { cellType = value; OnChanged(); } }
        public Border Border { get { return border; } set { border = value; OnChanged(); } }
        public bool Locked { get; set; }
        public FarPoint.Win.VisualStyles VisualStyles { get; set; }
    }

    /// <summary>Look of the text tips (designer-only settings).</summary>
    [Serializable]
    public class TipAppearance
    {
        public TipAppearance() { BackColor = SystemColors.Info; ForeColor = SystemColors.InfoText; }
        public TipAppearance(Color backColor, Color foreColor, Font font) { BackColor = backColor; ForeColor = foreColor; Font = font; }
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
    }

    /// <summary>Grid line look; the painter uses Type (None hides lines) and Color.</summary>
    [Serializable]
    public class GridLine
    {
        public GridLine() : this(GridLineType.Flat, Color.FromArgb(208, 215, 229)) { }
        public GridLine(GridLineType type) : this(type, Color.FromArgb(208, 215, 229)) { }
        public GridLine(GridLineType type, Color color) : this(type, color, SystemColors.ControlLightLight, SystemColors.ControlDark) { }
        public GridLine(GridLineType type, Color color, Color highlightColor, Color shadowColor)
        {
            Type = type; Color = color; HighlightColor = highlightColor; ShadowColor = shadowColor;
        }
        public GridLineType Type { get; }
        public Color Color { get; }
        public Color HighlightColor { get; }
        public Color ShadowColor { get; }
    }
}
