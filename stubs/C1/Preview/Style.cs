using System;
using System.Drawing;

namespace C1.C1Preview
{
    public enum AlignHorzEnum { Left, Center, Right, Justify, JustifyChars }

    public enum AlignVertEnum { Top, Center, Bottom, Justify }

    public enum BreakEnum { None, Line, Column, Page }

    /// <summary>Whether a row or column group repeats as a header.</summary>
    public enum TableHeaderEnum { None, Page, Column, All }

    /// <summary>Whether a row or column group repeats as a footer.</summary>
    public enum TableFooterEnum { None, Page, Column, All }

    /// <summary>
    /// The four sides of a box (spacing or padding). A side that was never set is "unset" and
    /// lets a style further down the chain decide; unset sides count as zero at the end.
    /// </summary>
    public class Offsets
    {
        internal Unit? _left, _top, _right, _bottom;

        public Unit Left { get => _left ?? Unit.Empty; set => _left = value; }
        public Unit Top { get => _top ?? Unit.Empty; set => _top = value; }
        public Unit Right { get => _right ?? Unit.Empty; set => _right = value; }
        public Unit Bottom { get => _bottom ?? Unit.Empty; set => _bottom = value; }

        /// <summary>Sets all four sides.</summary>
        public Unit All
        {
            get => Top;
            set { _left = _top = _right = _bottom = value; }
        }

        internal bool AnySet => _left.HasValue || _top.HasValue || _right.HasValue || _bottom.HasValue;
    }

    /// <summary>The borders around an object or a cell.</summary>
    public class Borders
    {
        internal LineDef _left, _top, _right, _bottom;
        internal bool _leftSet, _topSet, _rightSet, _bottomSet;

        public LineDef Left { get => _left; set { _left = value; _leftSet = true; } }
        public LineDef Top { get => _top; set { _top = value; _topSet = true; } }
        public LineDef Right { get => _right; set { _right = value; _rightSet = true; } }
        public LineDef Bottom { get => _bottom; set { _bottom = value; _bottomSet = true; } }

        /// <summary>Sets all four borders; Nothing removes them.</summary>
        public LineDef All
        {
            get => (_left == _top && _top == _right && _right == _bottom) ? _top : null;
            set { Left = value; Top = value; Right = value; Bottom = value; }
        }

        internal bool AnySet => _leftSet || _topSet || _rightSet || _bottomSet;
    }

    /// <summary>
    /// The grid lines of a table: the outer frame (Left, Top, Right, Bottom) and the lines between
    /// rows (Horz) and between columns (Vert).
    /// </summary>
    public class TableLines
    {
        internal LineDef _left, _top, _right, _bottom, _horz, _vert;
        internal bool _leftSet, _topSet, _rightSet, _bottomSet, _horzSet, _vertSet;

        public LineDef Left { get => _left; set { _left = value; _leftSet = true; } }
        public LineDef Top { get => _top; set { _top = value; _topSet = true; } }
        public LineDef Right { get => _right; set { _right = value; _rightSet = true; } }
        public LineDef Bottom { get => _bottom; set { _bottom = value; _bottomSet = true; } }
        public LineDef Horz { get => _horz; set { _horz = value; _horzSet = true; } }
        public LineDef Vert { get => _vert; set { _vert = value; _vertSet = true; } }

        /// <summary>Sets all six lines; Nothing removes them.</summary>
        public LineDef All
        {
            get => (_left == _top && _top == _right && _right == _bottom && _bottom == _horz && _horz == _vert) ? _top : null;
            set { Left = value; Top = value; Right = value; Bottom = value; Horz = value; Vert = value; }
        }
    }

    /// <summary>
    /// The look of an object, cell, row or column. Only properties that were set take part when
    /// styles are combined; Font, TextColor, the text alignments, TextAngle and WordWrap are
    /// ambient, i.e. inherited from the containing object's style when not set.
    /// </summary>
    public class Style
    {
        private Color? _backColor;
        private Color? _textColor;
        private Font _font;
        private AlignHorzEnum? _alignHorz;
        private AlignVertEnum? _alignVert;
        private double? _textAngle;
        private bool? _wordWrap;
        private Borders _borders;
        private Offsets _spacing;
        private Offsets _padding;
        private TableLines _gridLines;

        /// <summary>The parent style; properties not set here are looked up there.</summary>
        public Style Parent { get; set; }

        public Color BackColor { get => _backColor ?? Parent?.BackColor ?? Color.Transparent; set => _backColor = value; }
        public Color TextColor { get => _textColor ?? Parent?.TextColor ?? Color.Black; set => _textColor = value; }
        public Font Font { get => _font ?? Parent?.Font ?? StyleDefaults.Font; set => _font = value; }
        public AlignHorzEnum TextAlignHorz { get => _alignHorz ?? Parent?.TextAlignHorz ?? AlignHorzEnum.Left; set => _alignHorz = value; }
        public AlignVertEnum TextAlignVert { get => _alignVert ?? Parent?.TextAlignVert ?? AlignVertEnum.Top; set => _alignVert = value; }
        /// <summary>Text rotation in degrees, counterclockwise.</summary>
        public double TextAngle { get => _textAngle ?? Parent?.TextAngle ?? 0; set => _textAngle = value; }
        public bool WordWrap { get => _wordWrap ?? Parent?.WordWrap ?? true; set => _wordWrap = value; }

        public Borders Borders => _borders ?? (_borders = new Borders());
        /// <summary>Space outside the borders.</summary>
        public Offsets Spacing => _spacing ?? (_spacing = new Offsets());
        /// <summary>Space between the borders and the content.</summary>
        public Offsets Padding => _padding ?? (_padding = new Offsets());
        /// <summary>Table grid lines (used on a RenderTable's Style).</summary>
        public TableLines GridLines => _gridLines ?? (_gridLines = new TableLines());

        /// <summary>Clears every property set on this style.</summary>
        public void Clear()
        {
            _backColor = _textColor = null;
            _font = null;
            _alignHorz = null;
            _alignVert = null;
            _textAngle = null;
            _wordWrap = null;
            _borders = null;
            _spacing = _padding = null;
            _gridLines = null;
        }

        // Raw (own or parent chain) values, null when never set: used when styles are combined.
        internal Color? RawBackColor => _backColor ?? Parent?.RawBackColor;
        internal Color? RawTextColor => _textColor ?? Parent?.RawTextColor;
        internal Font RawFont => _font ?? Parent?.RawFont;
        internal AlignHorzEnum? RawAlignHorz => _alignHorz ?? Parent?.RawAlignHorz;
        internal AlignVertEnum? RawAlignVert => _alignVert ?? Parent?.RawAlignVert;
        internal double? RawTextAngle => _textAngle ?? Parent?.RawTextAngle;
        internal bool? RawWordWrap => _wordWrap ?? Parent?.RawWordWrap;
        internal Borders RawBorders => _borders;
        internal Offsets RawSpacing => _spacing;
        internal Offsets RawPadding => _padding;
        internal TableLines RawGridLines => _gridLines;
    }

    internal static class StyleDefaults
    {
        private static Font _font;
        internal static Font Font => _font ?? (_font = new Font("Arial", 10f, FontStyle.Regular, GraphicsUnit.Point));
    }
}
