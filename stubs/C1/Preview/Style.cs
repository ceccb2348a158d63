// C1.C1Preview styles: the look of objects, cells, rows, columns and row groups.
using System.Drawing;

namespace C1.C1Preview
{
    public enum AlignHorzEnum { Left, Center, Right }

    public enum AlignVertEnum { Top, Center }

    public enum BreakEnum { None, Page }

    /// <summary>Whether a row group repeats at the top of every page the table reaches.</summary>
    public enum TableHeaderEnum { None, Page }

    /// <summary>The space above an object or a cell, outside its border.</summary>
    public class Offsets
    {
        public Unit Top { get; set; }
    }

    /// <summary>The lines above and below an object or a cell.</summary>
    public class Borders
    {
        public LineDef Top { get; set; }
        public LineDef Bottom { get; set; }
    }

    /// <summary>
    /// The grid lines of a table: the outer frame, the lines between rows (Horz) and between
    /// columns (Vert). All sets the three; Nothing removes them.
    /// </summary>
    public class TableLines
    {
        internal LineDef Frame;

        public LineDef Horz { get; set; }
        public LineDef Vert { get; set; }

        public LineDef All
        {
            set { Frame = Horz = Vert = value; }
        }
    }

    /// <summary>
    /// The look of an object, cell, row, column or row group. Only what was set takes part when
    /// styles are combined (see Look); Font, TextColor, the text alignments and TextAngle are
    /// inherited from the containing object when no style sets them.
    /// </summary>
    public class Style
    {
        internal Color? backColor, textColor;
        internal Font font;
        internal AlignHorzEnum? alignHorz;
        internal AlignVertEnum? alignVert;
        internal double? textAngle;
        internal Borders borders;
        internal Offsets spacing;
        internal TableLines gridLines;

        public Color BackColor { get => backColor ?? Color.Transparent; set => backColor = value; }
        public Color TextColor { get => textColor ?? Color.Black; set => textColor = value; }
        public Font Font { get => font ?? Look.DefaultFont; set => font = value; }
        public AlignHorzEnum TextAlignHorz { get => alignHorz ?? AlignHorzEnum.Left; set => alignHorz = value; }
        public AlignVertEnum TextAlignVert { get => alignVert ?? AlignVertEnum.Top; set => alignVert = value; }
        /// <summary>Text rotation in degrees, counterclockwise: 0, 90 or -90 (270).</summary>
        public double TextAngle { get => textAngle ?? 0; set => textAngle = value; }

        public Borders Borders => borders ?? (borders = new Borders());
        public Offsets Spacing => spacing ?? (spacing = new Offsets());
        /// <summary>Table grid lines (used on a RenderTable's Style).</summary>
        public TableLines GridLines => gridLines ?? (gridLines = new TableLines());
    }
}
