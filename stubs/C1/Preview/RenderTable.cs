using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace C1.C1Preview
{
    /// <summary>
    /// A table. It grows to cover every cell, row or column that is addressed. Columns without a
    /// Width share what the fixed columns leave of the table's width (by default the width of
    /// its container; with Width = "auto" they take their content's width). Rows without a Height
    /// are as high as their content. The table breaks between rows onto following pages, and the
    /// rows of a row group whose Header is Page or All are repeated at the top of each page.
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
            RowGroups = new TableVectorGroupCollection(this, true);
            ColGroups = new TableVectorGroupCollection(this, false);
        }

        public RenderTable(int rowCount, int colCount) : this()
        {
            Rows.Count = rowCount;
            Cols.Count = colCount;
        }

        public TableCellCollection Cells { get; }
        public TableRowCollection Rows { get; }
        public TableColCollection Cols { get; }
        public TableVectorGroupCollection RowGroups { get; }
        public TableVectorGroupCollection ColGroups { get; }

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
            public double[] ColW, ColX, RowH, RowY;
            public double Width;
            public int HeaderRows;
            public Dictionary<TableCell, object> Content = new Dictionary<TableCell, object>();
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
            foreach (var g in ColGroups.Groups.AsEnumerable().Reverse())
                if (c >= g.First && c < g.First + g.Count) chain.Add(g.RawStyle);
            chain.Add(_cellStyle);
            return Look.Resolve(table, chain);
        }

        private Grid BuildGrid(LayoutCtx ctx, Look look, double avail, bool natural)
        {
            var du = ctx.DU;
            var g = new Grid();
            int nr = _rowCount, nc = _colCount;
            foreach (var cell in _cells.Values)
            {
                nr = Math.Max(nr, cell.Row + Math.Max(1, cell.SpanRows));
                nc = Math.Max(nc, cell.Col + Math.Max(1, cell.SpanCols));
            }
            g.NR = nr; g.NC = nc;
            g.Anchor = new TableCell[nr, nc];
            foreach (var cell in _cells.Values.OrderBy(c => c.Row).ThenBy(c => c.Col))
            {
                if (g.Anchor[cell.Row, cell.Col] != null) continue; // covered by an earlier span
                for (int r = cell.Row; r < cell.Row + Math.Max(1, cell.SpanRows); r++)
                    for (int c = cell.Col; c < cell.Col + Math.Max(1, cell.SpanCols); c++)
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
            g.ColW = new double[nc];
            var isAuto = new bool[nc];
            double fixedSum = 0;
            int autoCount = 0;
            for (int c = 0; c < nc; c++)
            {
                TableCol col;
                bool has = Cols.TryGet(c, out col);
                if (has && !col.Visible) { g.ColW[c] = 0; continue; }
                if (has && col._width.HasValue && !col._width.Value.IsAuto)
                {
                    g.ColW[c] = Math.Max(0, col._width.Value.ToPoints(du, avail));
                    fixedSum += g.ColW[c];
                }
                else { isAuto[c] = true; autoCount++; }
            }
            bool autoWidth = natural;
            if (autoCount > 0)
            {
                if (autoWidth)
                {
                    for (int c = 0; c < nc; c++)
                    {
                        if (!isAuto[c]) continue;
                        double w = 0;
                        for (int r = 0; r < nr; r++)
                        {
                            var a = g.Anchor[r, c];
                            if (a == null || a.Row != r || a.Col != c || Math.Max(1, a.SpanCols) != 1) continue;
                            var k = g.CellLook[r, c];
                            w = Math.Max(w, NaturalCellWidth(ctx, a, k) + k.InsetLeft + k.InsetRight);
                        }
                        g.ColW[c] = Math.Max(w, 6);
                    }
                }
                else
                {
                    double share = (avail - fixedSum) / autoCount;
                    for (int c = 0; c < nc; c++)
                        if (isAuto[c]) g.ColW[c] = Math.Max(share, 9);
                }
            }
            g.ColX = new double[nc + 1];
            for (int c = 0; c < nc; c++) g.ColX[c + 1] = g.ColX[c] + g.ColW[c];
            g.Width = g.ColX[nc];

            // Rows.
            g.RowH = new double[nr];
            var rowAuto = new bool[nr];
            double minRow = TextEngine.LineHeight(look.Font);
            for (int r = 0; r < nr; r++)
            {
                TableRow row;
                bool has = Rows.TryGet(r, out row);
                if (has && !row.Visible) { g.RowH[r] = 0; continue; }
                if (has && row._height.HasValue && !row._height.Value.IsAuto)
                {
                    g.RowH[r] = Math.Max(0, row._height.Value.ToPoints(du, ctx.BodyHeight));
                    continue;
                }
                rowAuto[r] = true;
                double h = 0;
                bool any = false;
                for (int c = 0; c < nc; c++)
                {
                    var a = g.Anchor[r, c];
                    if (a == null || a.Row != r || a.Col != c || Math.Max(1, a.SpanRows) != 1) continue;
                    any = true;
                    h = Math.Max(h, CellHeight(ctx, g, a));
                }
                g.RowH[r] = any ? h : minRow;
            }
            // Row spans taller than their rows stretch the last automatic row they cover.
            foreach (var a in _cells.Values)
            {
                int sr = Math.Max(1, a.SpanRows);
                if (sr == 1 || g.Anchor[a.Row, a.Col] != a) continue;
                double need = CellHeight(ctx, g, a);
                double have = 0;
                int lastAuto = -1;
                for (int r = a.Row; r < a.Row + sr; r++) { have += g.RowH[r]; if (rowAuto[r]) lastAuto = r; }
                if (need > have && lastAuto >= 0) g.RowH[lastAuto] += need - have;
            }
            g.RowY = new double[nr + 1];
            for (int r = 0; r < nr; r++) g.RowY[r + 1] = g.RowY[r] + g.RowH[r];

            // Header rows: row groups that start at row 0 and repeat on each page.
            int hdr = 0;
            bool grew = true;
            while (grew)
            {
                grew = false;
                foreach (var grp in RowGroups.Groups)
                {
                    if ((grp.Header == TableHeaderEnum.Page || grp.Header == TableHeaderEnum.All) &&
                        grp.First <= hdr && grp.First + grp.Count > hdr)
                    {
                        hdr = grp.First + grp.Count;
                        grew = true;
                    }
                }
            }
            g.HeaderRows = Math.Min(hdr, nr);
            return g;
        }

        private static List<TextRun> Runs(TableCell cell, Look k) =>
            new List<TextRun> { new TextRun(cell.Text ?? "", k.Font, k.TextColor) };

        private static bool IsQuarterTurn(double angle)
        {
            double a = ((angle % 360) + 360) % 360;
            return Math.Abs(a - 90) < 0.01 || Math.Abs(a - 270) < 0.01;
        }

        private double NaturalCellWidth(LayoutCtx ctx, TableCell a, Look k)
        {
            if (a.RenderObject != null) return 72;
            if (a.Image != null) return RenderImage.NaturalSize(a.Image).Width;
            if (IsQuarterTurn(k.TextAngle))
                return TextEngine.Layout(Runs(a, k), double.MaxValue / 4, false, k.AlignHorz).Height;
            return TextEngine.NaturalWidth(Runs(a, k));
        }

        private double SpanWidth(Grid g, TableCell a) =>
            g.ColX[Math.Min(g.NC, a.Col + Math.Max(1, a.SpanCols))] - g.ColX[a.Col];

        /// <summary>The height the cell's content needs at its width, insets included.</summary>
        private double CellHeight(LayoutCtx ctx, Grid g, TableCell a)
        {
            var k = g.CellLook[a.Row, a.Col];
            double w = Math.Max(0, SpanWidth(g, a) - k.InsetLeft - k.InsetRight);
            double h;
            if (a.RenderObject != null)
            {
                double oh;
                var ops = Pager.LayoutAlone(a.RenderObject, ctx, k, 0, w, out oh);
                g.Content[a] = new CellObject { Ops = ops, Width = w, Height = oh };
                h = oh;
            }
            else if (a.Image != null)
            {
                var n = RenderImage.NaturalSize(a.Image);
                h = n.Width > w && n.Width > 0 ? n.Height * w / n.Width : n.Height;
            }
            else if (IsQuarterTurn(k.TextAngle))
                h = TextEngine.Layout(Runs(a, k), double.MaxValue / 4, false, k.AlignHorz).MaxLineWidth;
            else
                h = TextEngine.Layout(Runs(a, k), w, k.WordWrap, k.AlignHorz).Height;
            return h + k.InsetTop + k.InsetBottom;
        }

        private sealed class CellObject
        {
            public List<DrawOp> Ops;
            public double Width, Height;
        }

        internal override double DefaultContentWidth(LayoutCtx ctx, Look look, double avail)
        {
            _grid = BuildGrid(ctx, look, avail, false);
            return _grid.Width;
        }

        internal override double NaturalContentWidth(LayoutCtx ctx, Look look, double avail)
        {
            _grid = BuildGrid(ctx, look, avail, true);
            return _grid.Width;
        }

        internal override void LayoutContent(LayoutCtx ctx, Look look, double left, double width, Decor self, List<Decor> decors, List<Slice> output)
        {
            // An explicit width was resolved by the caller; lay the columns out for it.
            Grid g = (_width.HasValue && !_width.Value.IsAuto) || _grid == null ? BuildGrid(ctx, look, width, false) : _grid;
            _grid = null;
            var du = ctx.DU;
            var lines = RawStyle?.RawGridLines;

            self.DrawExtra = (ops, rect, first, last) =>
            {
                if (lines == null) return;
                if (lines.Top != null && lines.Top.IsVisible(du))
                    ops.Add(new LineOp(rect.Left, rect.Top, rect.Right, rect.Top, lines.Top, du));
                if (lines.Bottom != null && lines.Bottom.IsVisible(du))
                    ops.Add(new LineOp(rect.Left, rect.Bottom, rect.Right, rect.Bottom, lines.Bottom, du));
                if (lines.Left != null && lines.Left.IsVisible(du))
                    ops.Add(new LineOp(rect.Left, rect.Top, rect.Left, rect.Bottom, lines.Left, du));
                if (lines.Right != null && lines.Right.IsVisible(du))
                    ops.Add(new LineOp(rect.Right, rect.Top, rect.Right, rect.Bottom, lines.Right, du));
            };

            if (g.NR == 0) return;

            // Where a page may break: before any row that no row span crosses.
            var canBreak = new bool[g.NR + 1];
            for (int r = 1; r < g.NR; r++) canBreak[r] = true;
            foreach (var a in _cells.Values)
            {
                if (g.Anchor[a.Row, a.Col] != a) continue;
                for (int r = a.Row + 1; r < Math.Min(g.NR, a.Row + Math.Max(1, a.SpanRows)); r++) canBreak[r] = false;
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
                    Draw = (ops, y, info) => DrawRows(ops, g, du, left, y - g.RowY[0], 0, hdr, info.FirstOfOwnerOnPage, lines),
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
                var s = new Slice
                {
                    Height = g.RowY[r1] - g.RowY[r0],
                    Decors = decors,
                    Owner = this,
                    Draw = (ops, y, info) => DrawRows(ops, g, du, left, y - g.RowY[r0], r0, r1, info.FirstOfOwnerOnPage, lines),
                };
                if (i > 0) s.HeaderSlice = headerSlice;
                output.Add(s);
            }
        }

        /// <summary>Draws rows [r0, r1); <paramref name="dy"/> maps table y to page y.</summary>
        private void DrawRows(List<DrawOp> ops, Grid g, UnitTypeEnum du, double left, double dy, int r0, int r1, bool firstOnPage, TableLines lines)
        {
            Func<int, int, RectangleF> rect = (r, c) =>
            {
                var a = g.Anchor[r, c];
                int rr = r, cc = c, sr = 1, sc = 1;
                if (a != null) { rr = a.Row; cc = a.Col; sr = Math.Max(1, a.SpanRows); sc = Math.Max(1, a.SpanCols); }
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
                    if (k == null || k.BackColor.A == 0) continue;
                    var rc = rect(r, c);
                    rc = RectangleF.FromLTRB((float)(rc.Left + k.SpaceLeft), (float)(rc.Top + k.SpaceTop), (float)(rc.Right - k.SpaceRight), (float)(rc.Bottom - k.SpaceBottom));
                    if (rc.Width > 0 && rc.Height > 0) ops.Add(new FillRectOp(rc, k.BackColor));
                }

            // Inner grid lines.
            if (lines != null)
            {
                var horz = lines.Horz;
                if (horz != null && horz.IsVisible(du))
                {
                    for (int r = r0; r <= r1 - 1; r++)
                    {
                        bool boundaryTop = r == r0;
                        if (boundaryTop && (firstOnPage || r0 == 0)) continue;
                        if (r == 0) continue;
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
                var vert = lines.Vert;
                if (vert != null && vert.IsVisible(du))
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
                    var bb = RectangleF.FromLTRB((float)(cr.Left + k.SpaceLeft), (float)(cr.Top + k.SpaceTop), (float)(cr.Right - k.SpaceRight), (float)(cr.Bottom - k.SpaceBottom));
                    if (k.BorderTopW > 0) ops.Add(new LineOp(bb.Left, bb.Top + k.BorderTopW / 2, bb.Right, bb.Top + k.BorderTopW / 2, k.BorderTop, du));
                    if (k.BorderBottomW > 0) ops.Add(new LineOp(bb.Left, bb.Bottom - k.BorderBottomW / 2, bb.Right, bb.Bottom - k.BorderBottomW / 2, k.BorderBottom, du));
                    if (k.BorderLeftW > 0) ops.Add(new LineOp(bb.Left + k.BorderLeftW / 2, bb.Top, bb.Left + k.BorderLeftW / 2, bb.Bottom, k.BorderLeft, du));
                    if (k.BorderRightW > 0) ops.Add(new LineOp(bb.Right - k.BorderRightW / 2, bb.Top, bb.Right - k.BorderRightW / 2, bb.Bottom, k.BorderRight, du));

                    var content = RectangleF.FromLTRB((float)(cr.Left + k.InsetLeft), (float)(cr.Top + k.InsetTop), (float)(cr.Right - k.InsetRight), (float)(cr.Bottom - k.InsetBottom));
                    if (content.Width <= 0 || content.Height <= 0) continue;
                    DrawCellContent(ops, g, a, k, content, cr);
                }
        }

        private static bool SameAnchor(Grid g, int r1, int c1, int r2, int c2)
        {
            var a = g.Anchor[r1, c1];
            return a != null && ReferenceEquals(a, g.Anchor[r2, c2]);
        }

        private void DrawCellContent(List<DrawOp> ops, Grid g, TableCell a, Look k, RectangleF content, RectangleF clip)
        {
            object co;
            if (a.RenderObject != null && g.Content.TryGetValue(a, out co))
            {
                var obj = (CellObject)co;
                double oy = content.Top;
                if (k.AlignVert == AlignVertEnum.Center) oy += (content.Height - obj.Height) / 2;
                else if (k.AlignVert == AlignVertEnum.Bottom) oy += content.Height - obj.Height;
                foreach (var op in obj.Ops) ops.Add(op.Shift(content.Left, oy));
                return;
            }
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
                else if (k.AlignVert == AlignVertEnum.Bottom) y += content.Height - h;
                ops.Add(new ImageOp(a.Image, new RectangleF((float)x, (float)y, (float)w, (float)h), clip));
                if (string.IsNullOrEmpty(a.Text)) return;
            }
            if (string.IsNullOrEmpty(a.Text)) return;
            double layoutW = IsQuarterTurn(k.TextAngle) ? content.Height : content.Width;
            var block = TextEngine.Layout(Runs(a, k), layoutW, k.WordWrap, k.AlignHorz);
            DrawText.Add(ops, block, content.Left, content.Top, content.Width, content.Height, k.AlignVert, k.TextAngle, clip);
        }
    }

    /// <summary>One cell of a RenderTable.</summary>
    public class TableCell
    {
        private Style _style, _cellStyle;
        private int _spanRows = 1, _spanCols = 1;

        internal TableCell(RenderTable table, int row, int col)
        {
            Table = table;
            Row = row;
            Col = col;
        }

        public RenderTable Table { get; }
        public int Row { get; }
        public int Col { get; }

        public string Text { get; set; } = "";
        public Image Image { get; set; }
        /// <summary>Any render object shown in the cell instead of text.</summary>
        public RenderObject RenderObject { get; set; }

        public int SpanRows
        {
            get => _spanRows;
            set { _spanRows = Math.Max(1, value); Table.EnsureRows(Row + _spanRows); }
        }

        public int SpanCols
        {
            get => _spanCols;
            set { _spanCols = Math.Max(1, value); Table.EnsureCols(Col + _spanCols); }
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
                if (row < 0 || col < 0) throw new ArgumentOutOfRangeException(row < 0 ? nameof(row) : nameof(col));
                long key = ((long)row << 32) | (uint)col;
                TableCell c;
                if (!_t._cells.TryGetValue(key, out c))
                {
                    c = new TableCell(_t, row, col);
                    _t._cells[key] = c;
                }
                _t.EnsureRows(row + 1);
                _t.EnsureCols(col + 1);
                return c;
            }
        }

        public int RowCount => _t._rowCount;
        public int ColCount => _t._colCount;
    }

    public class TableRow
    {
        private Style _style;
        internal Unit? _height;
        internal TableRow(int index) { Index = index; }
        public int Index { get; }
        public Unit Height { get => _height ?? Unit.Auto; set => _height = value; }
        public bool Visible { get; set; } = true;
        public Style Style => _style ?? (_style = new Style());
        internal Style RawStyle => _style;
    }

    public class TableCol
    {
        private Style _style;
        internal Unit? _width;
        internal TableCol(int index) { Index = index; }
        public int Index { get; }
        public Unit Width { get => _width ?? Unit.Auto; set => _width = value; }
        public bool Visible { get; set; } = true;
        public Style Style => _style ?? (_style = new Style());
        internal Style RawStyle => _style;
    }

    public class TableRowCollection
    {
        private readonly RenderTable _t;
        private readonly Dictionary<int, TableRow> _rows = new Dictionary<int, TableRow>();
        internal TableRowCollection(RenderTable t) { _t = t; }

        public int Count
        {
            get => _t._rowCount;
            set
            {
                if (value < 0) throw new ArgumentOutOfRangeException(nameof(value));
                _t._rowCount = value;
                foreach (var k in _t._cells.Where(p => p.Value.Row >= value).Select(p => p.Key).ToList()) _t._cells.Remove(k);
                foreach (var k in _rows.Keys.Where(i => i >= value).ToList()) _rows.Remove(k);
            }
        }

        public TableRow this[int index]
        {
            get
            {
                if (index < 0) throw new ArgumentOutOfRangeException(nameof(index));
                TableRow r;
                if (!_rows.TryGetValue(index, out r)) _rows[index] = r = new TableRow(index);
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

        public int Count
        {
            get => _t._colCount;
            set
            {
                if (value < 0) throw new ArgumentOutOfRangeException(nameof(value));
                _t._colCount = value;
                foreach (var k in _t._cells.Where(p => p.Value.Col >= value).Select(p => p.Key).ToList()) _t._cells.Remove(k);
                foreach (var k in _cols.Keys.Where(i => i >= value).ToList()) _cols.Remove(k);
            }
        }

        public TableCol this[int index]
        {
            get
            {
                if (index < 0) throw new ArgumentOutOfRangeException(nameof(index));
                TableCol c;
                if (!_cols.TryGetValue(index, out c)) _cols[index] = c = new TableCol(index);
                _t.EnsureCols(index + 1);
                return c;
            }
        }

        internal bool TryGet(int index, out TableCol col) => _cols.TryGetValue(index, out col);
    }

    /// <summary>A run of consecutive rows or columns with a common style and header behaviour.</summary>
    public class TableVectorGroup
    {
        private Style _style;
        internal TableVectorGroup(int first, int count) { First = first; Count = count; }
        public int First { get; }
        public int Count { get; }
        public TableHeaderEnum Header { get; set; }
        public TableFooterEnum Footer { get; set; }
        public bool CanSplit { get; set; } = true;
        public Style Style => _style ?? (_style = new Style());
        internal Style RawStyle => _style;
    }

    public class TableVectorGroupCollection : IEnumerable<TableVectorGroup>
    {
        private readonly RenderTable _t;
        private readonly bool _rows;
        internal readonly List<TableVectorGroup> Groups = new List<TableVectorGroup>();

        internal TableVectorGroupCollection(RenderTable t, bool rows) { _t = t; _rows = rows; }

        /// <summary>The group of <paramref name="count"/> rows (or columns) from <paramref name="first"/>; made on first use.</summary>
        public TableVectorGroup this[int first, int count]
        {
            get
            {
                if (first < 0 || count < 1) throw new ArgumentOutOfRangeException(first < 0 ? nameof(first) : nameof(count));
                var g = Groups.FirstOrDefault(x => x.First == first && x.Count == count);
                if (g == null)
                {
                    g = new TableVectorGroup(first, count);
                    Groups.Add(g);
                }
                if (_rows) _t.EnsureRows(first + count); else _t.EnsureCols(first + count);
                return g;
            }
        }

        public int Count => Groups.Count;
        public void Clear() => Groups.Clear();

        public IEnumerator<TableVectorGroup> GetEnumerator() => Groups.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => Groups.GetEnumerator();
    }
}
