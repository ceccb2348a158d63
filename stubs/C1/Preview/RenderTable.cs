// C1.C1Preview tables: RenderTable with its cells, rows, columns and row groups.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace C1.C1Preview
{
    /// <summary>
    /// A table. It grows to cover every cell, row or column that is addressed. Columns without a
    /// Width share what the fixed columns leave of the width of its container; rows without a
    /// Height are as high as their content. The table breaks between rows onto following pages,
    /// and the rows of a row group whose Header is Page are repeated at the top of each page.
    /// </summary>
    public class RenderTable : RenderObject
    {
        internal readonly Dictionary<long, TableCell> _cells = new Dictionary<long, TableCell>();
        internal int _rowCount, _colCount;
        private Style _cellStyle;

        public RenderTable()
        {
            Cells = new TableCellCollection(this);
            Rows = new TableRowCollection(this);
            Cols = new TableColCollection(this);
            RowGroups = new TableVectorGroupCollection(this);
        }

        public TableCellCollection Cells { get; }
        public TableRowCollection Rows { get; }
        public TableColCollection Cols { get; }
        public TableVectorGroupCollection RowGroups { get; }

        /// <summary>A style applied to every cell of the table.</summary>
        public Style CellStyle => _cellStyle ?? (_cellStyle = new Style());

        internal void EnsureRows(int count) { if (count > _rowCount) _rowCount = count; }
        internal void EnsureCols(int count) { if (count > _colCount) _colCount = count; }

        // ---- layout -------------------------------------------------------------------------

        /// <summary>Everything computed for one layout of the table.</summary>
        private sealed class Grid
        {
            public int NR, NC;
            public TableCell[,] Anchor;
            public Look[,] CellLook;          // for anchors (at the anchor position) and plain positions
            public double[] ColX, RowY;
            public int HeaderRows;
        }

        private Grid _grid;

        private Look CellLookAt(Look table, int r, int c, TableCell cell)
        {
            var chain = new List<Style>();
            if (cell != null)
            {
                chain.Add(cell.RawStyle);
                chain.Add(cell.RawCellStyle);
            }
            TableRow row; TableCol col;
            if (Rows.TryGet(r, out row)) chain.Add(row.RawStyle);
            if (Cols.TryGet(c, out col)) chain.Add(col.RawStyle);
            foreach (var g in RowGroups.Groups.AsEnumerable().Reverse())
                if (r >= g.First && r < g.First + g.Count) chain.Add(g.RawStyle);
            chain.Add(_cellStyle);
            return Look.Resolve(table, chain.ToArray());
        }

        private Grid BuildGrid(LayoutCtx ctx, Look look, double avail)
        {
            var du = ctx.DU;
            var g = new Grid();
            int nr = _rowCount, nc = _colCount;
            foreach (var cell in _cells.Values)
            {
                nr = Math.Max(nr, cell.Row + cell.SpanRows);
                nc = Math.Max(nc, cell.Col + cell.SpanCols);
            }
            g.NR = nr; g.NC = nc;
            g.Anchor = new TableCell[nr, nc];
            foreach (var cell in _cells.Values.OrderBy(c => c.Row).ThenBy(c => c.Col))
            {
                if (g.Anchor[cell.Row, cell.Col] != null) continue; // covered by an earlier span
                for (int r = cell.Row; r < cell.Row + cell.SpanRows; r++)
                    for (int c = cell.Col; c < cell.Col + cell.SpanCols; c++)
                        if (g.Anchor[r, c] == null) g.Anchor[r, c] = cell;
            }
            g.CellLook = new Look[nr, nc];
            for (int r = 0; r < nr; r++)
                for (int c = 0; c < nc; c++)
                {
                    var a = g.Anchor[r, c];
                    if (a == null) g.CellLook[r, c] = CellLookAt(look, r, c, null);
                    else if (a.Row == r && a.Col == c) g.CellLook[r, c] = CellLookAt(look, r, c, a);
                }

            // Columns.
            var colW = new double[nc];
            var isAuto = new bool[nc];
            double fixedSum = 0;
            int autoCount = 0;
            for (int c = 0; c < nc; c++)
            {
                TableCol col;
                if (Cols.TryGet(c, out col) && col._width.HasValue && !col._width.Value.IsAuto)
                    fixedSum += colW[c] = Math.Max(0, col._width.Value.ToPoints(du));
                else { isAuto[c] = true; autoCount++; }
            }
            for (int c = 0; c < nc; c++)
                if (isAuto[c]) colW[c] = Math.Max((avail - fixedSum) / autoCount, 9);
            g.ColX = new double[nc + 1];
            for (int c = 0; c < nc; c++) g.ColX[c + 1] = g.ColX[c] + colW[c];

            // Rows.
            var rowH = new double[nr];
            var rowAuto = new bool[nr];
            double minRow = TextEngine.LineHeight(look.Font);
            for (int r = 0; r < nr; r++)
            {
                TableRow row;
                if (Rows.TryGet(r, out row) && row._height.HasValue && !row._height.Value.IsAuto)
                {
                    rowH[r] = Math.Max(0, row._height.Value.ToPoints(du));
                    continue;
                }
                rowAuto[r] = true;
                double h = 0;
                bool any = false;
                for (int c = 0; c < nc; c++)
                {
                    var a = g.Anchor[r, c];
                    if (a == null || a.Row != r || a.Col != c || a.SpanRows != 1) continue;
                    any = true;
                    h = Math.Max(h, CellHeight(g, a));
                }
                rowH[r] = any ? h : minRow;
            }
            // Row spans taller than their rows stretch the last automatic row they cover.
            foreach (var a in _cells.Values)
            {
                if (a.SpanRows == 1 || g.Anchor[a.Row, a.Col] != a) continue;
                double need = CellHeight(g, a);
                double have = 0;
                int lastAuto = -1;
                for (int r = a.Row; r < a.Row + a.SpanRows; r++) { have += rowH[r]; if (rowAuto[r]) lastAuto = r; }
                if (need > have && lastAuto >= 0) rowH[lastAuto] += need - have;
            }
            g.RowY = new double[nr + 1];
            for (int r = 0; r < nr; r++) g.RowY[r + 1] = g.RowY[r] + rowH[r];

            // Header rows: row groups that start at row 0 and repeat on each page.
            int hdr = 0;
            bool grew = true;
            while (grew)
            {
                grew = false;
                foreach (var grp in RowGroups.Groups)
                {
                    if (grp.Header == TableHeaderEnum.Page && grp.First <= hdr && grp.First + grp.Count > hdr)
                    {
                        hdr = grp.First + grp.Count;
                        grew = true;
                    }
                }
            }
            g.HeaderRows = Math.Min(hdr, nr);
            return g;
        }

        private static bool IsQuarterTurn(double angle)
        {
            double a = ((angle % 360) + 360) % 360;
            return Math.Abs(a - 90) < 0.01 || Math.Abs(a - 270) < 0.01;
        }

        private static double SpanWidth(Grid g, TableCell a) => g.ColX[Math.Min(g.NC, a.Col + a.SpanCols)] - g.ColX[a.Col];

        /// <summary>The height the cell's content needs at its width, insets included.</summary>
        private static double CellHeight(Grid g, TableCell a)
        {
            var k = g.CellLook[a.Row, a.Col];
            double w = SpanWidth(g, a);
            double h;
            if (a.Image != null)
            {
                var n = RenderImage.NaturalSize(a.Image);
                h = n.Width > w && n.Width > 0 ? n.Height * w / n.Width : n.Height;
            }
            else if (IsQuarterTurn(k.TextAngle))
                h = TextEngine.MaxLineWidth(TextEngine.Layout(a.Text, k.Font, k.TextColor, double.MaxValue / 4, false, k.AlignHorz));
            else
                h = TextEngine.Layout(a.Text, k.Font, k.TextColor, w, true, k.AlignHorz).Height;
            return h + k.InsetTop + k.InsetBottom;
        }

        internal override double DefaultContentWidth(LayoutCtx ctx, Look look, double avail)
        {
            _grid = BuildGrid(ctx, look, avail);
            return _grid.ColX[_grid.NC];
        }

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output)
        {
            // An explicit width was resolved by the caller; lay the columns out for it.
            Grid g = _grid == null || (_width.HasValue && !_width.Value.IsAuto) ? BuildGrid(ctx, look, width) : _grid;
            _grid = null;
            var du = ctx.DU;
            var lines = RawStyle?.gridLines;

            if (lines?.Frame != null)
            {
                self.DrawExtra = (ops, rect) =>
                {
                    ops.Add(new LineOp(rect.Left, rect.Top, rect.Right, rect.Top, lines.Frame, du));
                    ops.Add(new LineOp(rect.Left, rect.Bottom, rect.Right, rect.Bottom, lines.Frame, du));
                    ops.Add(new LineOp(rect.Left, rect.Top, rect.Left, rect.Bottom, lines.Frame, du));
                    ops.Add(new LineOp(rect.Right, rect.Top, rect.Right, rect.Bottom, lines.Frame, du));
                };
            }

            if (g.NR == 0) return;

            // Where a page may break: before any row that no row span crosses.
            var canBreak = new bool[g.NR + 1];
            for (int r = 1; r < g.NR; r++) canBreak[r] = true;
            foreach (var a in _cells.Values)
            {
                if (g.Anchor[a.Row, a.Col] != a) continue;
                for (int r = a.Row + 1; r < Math.Min(g.NR, a.Row + a.SpanRows); r++) canBreak[r] = false;
            }

            var blocks = new List<int[]>();
            int hdr = g.HeaderRows;
            int startRow = hdr;
            for (int r = hdr + 1; r <= g.NR; r++)
            {
                if (r == g.NR || canBreak[r])
                {
                    blocks.Add(new[] { startRow, r });
                    startRow = r;
                }
            }

            Slice headerSlice = null;
            if (hdr > 0)
            {
                headerSlice = new Slice
                {
                    Height = g.RowY[hdr],
                    Decors = decors,
                    Owner = this,
                    Draw = (ops, y, first) => DrawRows(ops, g, du, left, y, 0, hdr, first, lines),
                };
            }

            if (blocks.Count == 0)
            {
                output.Add(headerSlice);
                return;
            }
            for (int i = 0; i < blocks.Count; i++)
            {
                int r0 = i == 0 ? 0 : blocks[i][0];
                int r1 = blocks[i][1];
                output.Add(new Slice
                {
                    Height = g.RowY[r1] - g.RowY[r0],
                    Decors = decors,
                    Owner = this,
                    Draw = (ops, y, first) => DrawRows(ops, g, du, left, y - g.RowY[r0], r0, r1, first, lines),
                    HeaderSlice = i > 0 ? headerSlice : null,
                });
            }
        }

        /// <summary>Draws rows [r0, r1); <paramref name="dy"/> maps table y to page y.</summary>
        private static void DrawRows(List<DrawOp> ops, Grid g, UnitTypeEnum du, double left, double dy, int r0, int r1, bool firstOnPage, TableLines lines)
        {
            Func<int, int, RectangleF> rect = (r, c) =>
            {
                var a = g.Anchor[r, c];
                int rr = r, cc = c, sr = 1, sc = 1;
                if (a != null) { rr = a.Row; cc = a.Col; sr = a.SpanRows; sc = a.SpanCols; }
                int re = Math.Min(Math.Min(g.NR, rr + sr), Math.Max(r1, rr + 1));
                int ce = Math.Min(g.NC, cc + sc);
                return RectangleF.FromLTRB((float)(left + g.ColX[cc]), (float)(dy + g.RowY[rr]), (float)(left + g.ColX[ce]), (float)(dy + g.RowY[re]));
            };

            // Backgrounds.
            for (int r = r0; r < r1; r++)
                for (int c = 0; c < g.NC; c++)
                {
                    var a = g.Anchor[r, c];
                    if (a != null && (a.Row != r || a.Col != c)) continue;
                    var k = g.CellLook[r, c];
                    if (k.BackColor.A == 0) continue;
                    var rc = rect(r, c);
                    rc = RectangleF.FromLTRB(rc.Left, (float)(rc.Top + k.SpaceTop), rc.Right, rc.Bottom);
                    if (rc.Width > 0 && rc.Height > 0) ops.Add(new FillRectOp(rc, k.BackColor));
                }

            // Inner grid lines.
            var horz = lines?.Horz;
            if (horz != null && horz.Points(du) > 0)
            {
                for (int r = Math.Max(1, r0); r < r1; r++)
                {
                    if (r == r0 && firstOnPage) continue;
                    double y = dy + g.RowY[r];
                    int c = 0;
                    while (c < g.NC)
                    {
                        if (SameAnchor(g, r - 1, c, r, c)) { c++; continue; }
                        int c2 = c;
                        while (c2 < g.NC && !SameAnchor(g, r - 1, c2, r, c2)) c2++;
                        ops.Add(new LineOp(left + g.ColX[c], y, left + g.ColX[c2], y, horz, du));
                        c = c2;
                    }
                }
            }
            var vert = lines?.Vert;
            if (vert != null && vert.Points(du) > 0)
            {
                for (int c = 1; c < g.NC; c++)
                {
                    double x = left + g.ColX[c];
                    int r = r0;
                    while (r < r1)
                    {
                        if (SameAnchor(g, r, c - 1, r, c)) { r++; continue; }
                        int r2 = r;
                        while (r2 < r1 && !SameAnchor(g, r2, c - 1, r2, c)) r2++;
                        ops.Add(new LineOp(x, dy + g.RowY[r], x, dy + g.RowY[r2], vert, du));
                        r = r2;
                    }
                }
            }

            // Cell borders and content.
            for (int r = r0; r < r1; r++)
                for (int c = 0; c < g.NC; c++)
                {
                    var a = g.Anchor[r, c];
                    if (a == null || a.Row != r || a.Col != c) continue;
                    var k = g.CellLook[r, c];
                    var cr = rect(r, c);
                    if (cr.Width <= 0 || cr.Height <= 0) continue;
                    float bt = (float)(cr.Top + k.SpaceTop);
                    // Only the top and bottom borders of a cell are drawn in this stub. Left and
                    // right borders set on a style are never drawn, unlike C1Preview, whose styles
                    // carry borders on all four sides.
                    if (k.BorderTopW > 0) ops.Add(new LineOp(cr.Left, bt + k.BorderTopW / 2, cr.Right, bt + k.BorderTopW / 2, k.BorderTop, du));
                    if (k.BorderBottomW > 0) ops.Add(new LineOp(cr.Left, cr.Bottom - k.BorderBottomW / 2, cr.Right, cr.Bottom - k.BorderBottomW / 2, k.BorderBottom, du));

                    // In this stub the content box is inset only by the top spacing, the top
                    // border and the bottom border. Style padding and left, right and bottom
                    // spacing play no part, unlike C1Preview, which applies them too.
                    var content = RectangleF.FromLTRB(cr.Left, (float)(cr.Top + k.InsetTop), cr.Right, (float)(cr.Bottom - k.InsetBottom));
                    if (content.Width > 0 && content.Height > 0) DrawCellContent(ops, a, k, content, cr);
                }
        }

        private static bool SameAnchor(Grid g, int r1, int c1, int r2, int c2)
        {
            var a = g.Anchor[r1, c1];
            return a != null && ReferenceEquals(a, g.Anchor[r2, c2]);
        }

        private static void DrawCellContent(List<DrawOp> ops, TableCell a, Look k, RectangleF content, RectangleF clip)
        {
            if (a.Image != null)
            {
                var n = RenderImage.NaturalSize(a.Image);
                if (n.Width <= 0 || n.Height <= 0) return;
                double s = Math.Min(1.0, Math.Min(content.Width / n.Width, content.Height / n.Height));
                double w = n.Width * s, h = n.Height * s;
                double x = content.Left, y = content.Top;
                if (k.AlignHorz == AlignHorzEnum.Center) x += (content.Width - w) / 2;
                else if (k.AlignHorz == AlignHorzEnum.Right) x += content.Width - w;
                if (k.AlignVert == AlignVertEnum.Center) y += (content.Height - h) / 2;
                ops.Add(new ImageOp(a.Image, new RectangleF((float)x, (float)y, (float)w, (float)h), clip));
            }
            if (string.IsNullOrEmpty(a.Text)) return;
            double layoutW = IsQuarterTurn(k.TextAngle) ? content.Height : content.Width;
            var block = TextEngine.Layout(a.Text, k.Font, k.TextColor, layoutW, true, k.AlignHorz);
            DrawText.Add(ops, block, content.Left, content.Top, content.Width, content.Height, k.AlignVert, k.TextAngle, clip);
        }
    }

    /// <summary>One cell of a RenderTable: text or an image.</summary>
    public class TableCell
    {
        private readonly RenderTable _table;
        private Style _style, _cellStyle;
        private int _spanRows = 1, _spanCols = 1;

        internal TableCell(RenderTable table, int row, int col)
        {
            _table = table;
            Row = row;
            Col = col;
        }

        internal int Row { get; }
        internal int Col { get; }

        public string Text { get; set; } = "";
        public Image Image { get; set; }

        public int SpanRows
        {
            get => _spanRows;
            set { _spanRows = Math.Max(1, value); _table.EnsureRows(Row + _spanRows); }
        }

        public int SpanCols
        {
            get => _spanCols;
            set { _spanCols = Math.Max(1, value); _table.EnsureCols(Col + _spanCols); }
        }

        /// <summary>The style of the cell's content.</summary>
        public Style Style => _style ?? (_style = new Style());
        /// <summary>The style of the cell itself.</summary>
        public Style CellStyle => _cellStyle ?? (_cellStyle = new Style());

        internal Style RawStyle => _style;
        internal Style RawCellStyle => _cellStyle;
    }

    public class TableCellCollection
    {
        private readonly RenderTable _t;
        internal TableCellCollection(RenderTable t) { _t = t; }

        public TableCell this[int row, int col]
        {
            get
            {
                long key = ((long)row << 32) | (uint)col;
                TableCell c;
                if (!_t._cells.TryGetValue(key, out c)) _t._cells[key] = c = new TableCell(_t, row, col);
                _t.EnsureRows(row + 1);
                _t.EnsureCols(col + 1);
                return c;
            }
        }
    }

    public class TableRow
    {
        private Style _style;
        internal Unit? _height;
        public Unit Height { get => _height ?? "auto"; set => _height = value; }
        public Style Style => _style ?? (_style = new Style());
        internal Style RawStyle => _style;
    }

    public class TableCol
    {
        private Style _style;
        internal Unit? _width;
        public Unit Width { get => _width ?? "auto"; set => _width = value; }
        public Style Style => _style ?? (_style = new Style());
        internal Style RawStyle => _style;
    }

    public class TableRowCollection
    {
        private readonly RenderTable _t;
        private readonly Dictionary<int, TableRow> _rows = new Dictionary<int, TableRow>();
        internal TableRowCollection(RenderTable t) { _t = t; }

        /// <summary>The number of rows; setting it drops the rows and cells beyond.</summary>
        public int Count
        {
            get => _t._rowCount;
            set
            {
                _t._rowCount = value;
                foreach (var k in _t._cells.Where(p => p.Value.Row >= value).Select(p => p.Key).ToList()) _t._cells.Remove(k);
                foreach (var k in _rows.Keys.Where(i => i >= value).ToList()) _rows.Remove(k);
            }
        }

        public TableRow this[int index]
        {
            get
            {
                TableRow r;
                if (!_rows.TryGetValue(index, out r)) _rows[index] = r = new TableRow();
                _t.EnsureRows(index + 1);
                return r;
            }
        }

        internal bool TryGet(int index, out TableRow row) => _rows.TryGetValue(index, out row);
    }

    public class TableColCollection
    {
        private readonly RenderTable _t;
        private readonly Dictionary<int, TableCol> _cols = new Dictionary<int, TableCol>();
        internal TableColCollection(RenderTable t) { _t = t; }

        public TableCol this[int index]
        {
            get
            {
                TableCol c;
                if (!_cols.TryGetValue(index, out c)) _cols[index] = c = new TableCol();
                _t.EnsureCols(index + 1);
                return c;
            }
        }

        internal bool TryGet(int index, out TableCol col) => _cols.TryGetValue(index, out col);
    }

    /// <summary>A run of consecutive rows with a common style and header behaviour.</summary>
    public class TableVectorGroup
    {
        private Style _style;
        internal TableVectorGroup(int first, int count) { First = first; Count = count; }
        internal int First { get; }
        internal int Count { get; }
        public TableHeaderEnum Header { get; set; }
        public Style Style => _style ?? (_style = new Style());
        internal Style RawStyle => _style;
    }

    public class TableVectorGroupCollection
    {
        private readonly RenderTable _t;
        internal readonly List<TableVectorGroup> Groups = new List<TableVectorGroup>();

        internal TableVectorGroupCollection(RenderTable t) { _t = t; }

        /// <summary>The group of <paramref name="count"/> rows from <paramref name="first"/>; made on first use.</summary>
        public TableVectorGroup this[int first, int count]
        {
            get
            {
                var g = Groups.FirstOrDefault(x => x.First == first && x.Count == count);
                if (g == null) Groups.Add(g = new TableVectorGroup(first, count));
                _t.EnsureRows(first + count);
                return g;
            }
        }
    }
}
