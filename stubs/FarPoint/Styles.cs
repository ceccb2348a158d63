// Style-only types: values are kept as set; the painter reads the border, the grid line colour
// and the column header font.
using System;
using System.Drawing;

namespace FarPoint.Win
{
    /// <summary>A one-pixel line around the cell.</summary>
    public class LineBorder
    {
        public LineBorder(Color color) { Color = color; }
        internal Color Color { get; }

        internal void Paint(Graphics g, Rectangle r)
        {
            using (var p = new Pen(Color)) g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1);
        }
    }
}

namespace FarPoint.Win.Spread
{
    /// <summary>A set of appearance settings. Of these only the column header's Font is painted.</summary>
    public class StyleInfo
    {
        internal Action Changed;
        private Font font;

        public string Parent { get; set; }
        public Color NoteIndicatorColor { get; set; }
        public Font Font { get { return font; } set { font = value; Changed?.Invoke(); } }
        public CellHorizontalAlignment HorizontalAlignment { get; set; }
        public CellVerticalAlignment VerticalAlignment { get; set; }
    }

    /// <summary>Look of the text tips (designer-only settings).</summary>
    public class TipAppearance
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
    }

    /// <summary>Grid line look; the painter draws the lines in Color.</summary>
    public class GridLine
    {
        internal static readonly Color DefaultColor = Color.FromArgb(208, 215, 229);

        public GridLine(GridLineType type, Color color) { Color = color; }
        internal Color Color { get; }
    }
}
