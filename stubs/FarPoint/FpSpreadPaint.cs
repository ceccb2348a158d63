// GridLayout, painting, hit testing, mouse/keyboard and the cell editor of FpSpread.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public partial class FpSpread
    {
        internal struct Seg
        {
            public int Index, Pos, Size;
            public Seg(int index, int pos, int size) { Index = index; Pos = pos; Size = size; }
        }

        /// <summary>Where everything of the active sheet is on screen right now.</summary>
        internal sealed class GridLayout
        {
            public Rectangle View;             // client area less the scroll bars
            public int HeaderH, RowHeaderW;    // size of column header band / row header band
            public List<Seg> HeaderRows = new List<Seg>(), HeaderCols = new List<Seg>();
            public List<Seg> FrozenRows = new List<Seg>(), ScrollRows = new List<Seg>();
            public List<Seg> FrozenCols = new List<Seg>(), ScrollCols = new List<Seg>();
            public int FrozenBottom, FrozenRight; // where the scrolling rows / columns begin
        }

        private static int Px(float f) { return Math.Max(0, (int)Math.Round(f)); }

        internal static List<int> VisibleIndices(AxisStore store, int from, int to)
        {
            var l = new List<int>();
            for (int i = from; i < to; i++) if (store.IsVisible(i)) l.Add(i);
            return l;
        }

        private static void AddSegs(List<Seg> list, AxisStore store, float defSize, int from, int to, int start, int limit)
        {
            int pos = start;
            for (int i = from; i < to && pos < limit; i++)
            {
                if (!store.IsVisible(i)) continue;
                int size = Px(store.SizeOf(i, defSize));
                if (size == 0) continue;
                list.Add(new Seg(i, pos, size));
                pos += size;
            }
        }

        private GridLayout ComputeLayout(SheetView s) { return ComputeLayout(s, ViewRectangle()); }

        private Rectangle ViewRectangle()
        {
            var cs = ClientSize;
            return new Rectangle(0, 0, Math.Max(0, cs.Width - (vbar.Visible ? vbar.Width : 0)), Math.Max(0, cs.Height - (hbar.Visible ? hbar.Height : 0)));
        }

        private GridLayout ComputeLayout(SheetView s, Rectangle view)
        {
            var lay = new GridLayout { View = view };
            if (s.chVisible) AddSegs(lay.HeaderRows, s.chRows, SheetView.DefaultRowHeight, 0, 1, 0, int.MaxValue);
            if (s.rhVisible) AddSegs(lay.HeaderCols, s.rhCols, SheetView.DefaultRowHeaderWidth, 0, 1, 0, int.MaxValue);
            foreach (var seg in lay.HeaderRows) lay.HeaderH += seg.Size;
            foreach (var seg in lay.HeaderCols) lay.RowHeaderW += seg.Size;

            int fr = Math.Min(s.FrozenRowCount, s.RowCount), fc = Math.Min(s.FrozenColumnCount, s.ColumnCount);
            AddSegs(lay.FrozenRows, s.rows, SheetView.DefaultRowHeight, 0, fr, lay.HeaderH, view.Bottom);
            AddSegs(lay.FrozenCols, s.cols, SheetView.DefaultColumnWidth, 0, fc, lay.RowHeaderW, view.Right);
            lay.FrozenBottom = lay.HeaderH; foreach (var seg in lay.FrozenRows) lay.FrozenBottom += seg.Size;
            lay.FrozenRight = lay.RowHeaderW; foreach (var seg in lay.FrozenCols) lay.FrozenRight += seg.Size;
            AddSegs(lay.ScrollRows, s.rows, SheetView.DefaultRowHeight, Math.Max(s.topRow, fr), s.RowCount, lay.FrozenBottom, view.Bottom);
            AddSegs(lay.ScrollCols, s.cols, SheetView.DefaultColumnWidth, Math.Max(s.leftColumn, fc), s.ColumnCount, lay.FrozenRight, view.Right);
            return lay;
        }

        #region scroll bars

        private static int TotalSize(AxisStore store, float def, int from, int to)
        {
            int t = 0;
            for (int i = from; i < to; i++) if (store.IsVisible(i)) t += Px(store.SizeOf(i, def));
            return t;
        }

        /// <summary>Shows, hides and sets the scroll bars for the sheet as it is now.</summary>
        private void UpdateScrollBars(SheetView s)
        {
            syncingBars = true;
            try
            {
                if (s == null) { vbar.Visible = false; hbar.Visible = false; return; }
                var cs = ClientSize;
                var probe = ComputeLayout(s, new Rectangle(0, 0, cs.Width, cs.Height));
                int fr = Math.Min(s.FrozenRowCount, s.RowCount), fc = Math.Min(s.FrozenColumnCount, s.ColumnCount);
                int contentH = TotalSize(s.rows, SheetView.DefaultRowHeight, fr, s.RowCount);
                int contentW = TotalSize(s.cols, SheetView.DefaultColumnWidth, fc, s.ColumnCount);
                int availH = cs.Height - probe.FrozenBottom, availW = cs.Width - probe.FrozenRight;
                int vw = SystemInformation.VerticalScrollBarWidth, hh = SystemInformation.HorizontalScrollBarHeight;
                bool needV = vPolicy == ScrollBarPolicy.AsNeeded && (contentH > availH || s.topRow > fr);
                bool needH = hPolicy == ScrollBarPolicy.AsNeeded && (contentW > availW - (needV ? vw : 0) || s.leftColumn > fc);
                if (!needV && needH && vPolicy == ScrollBarPolicy.AsNeeded && contentH > availH - hh) needV = true;

                if (needV)
                {
                    vbar.SetBounds(cs.Width - vw, 0, vw, Math.Max(0, cs.Height - (needH ? hh : 0)));
                    var list = VisibleIndices(s.rows, fr, s.RowCount);
                    int pos = Math.Max(0, list.BinarySearch(Math.Max(s.topRow, fr)));
                    if (pos < 0) pos = ~pos;
                    var lay = ComputeLayout(s, new Rectangle(0, 0, cs.Width - vw, cs.Height - (needH ? hh : 0)));
                    int fit = 0; foreach (var seg in lay.ScrollRows) if (seg.Pos + seg.Size <= lay.View.Bottom) fit++;
                    fit = Math.Max(1, fit);
                    vbar.Minimum = 0;
                    vbar.Maximum = Math.Max(0, list.Count - 1) + fit - 1;
                    vbar.LargeChange = fit;
                    vbar.SmallChange = 1;
                    vbar.Value = Math.Min(pos, Math.Max(0, list.Count - 1));
                }
                if (vbar.Visible != needV) vbar.Visible = needV;

                if (needH)
                {
                    hbar.SetBounds(0, cs.Height - hh, Math.Max(0, cs.Width - (needV ? vw : 0)), hh);
                    var list = VisibleIndices(s.cols, fc, s.ColumnCount);
                    int pos = list.BinarySearch(Math.Max(s.leftColumn, fc));
                    if (pos < 0) pos = ~pos;
                    var lay = ComputeLayout(s, new Rectangle(0, 0, cs.Width - (needV ? vw : 0), cs.Height - hh));
                    int fit = 0; foreach (var seg in lay.ScrollCols) if (seg.Pos + seg.Size <= lay.View.Right) fit++;
                    fit = Math.Max(1, fit);
                    hbar.Minimum = 0;
                    hbar.Maximum = Math.Max(0, list.Count - 1) + fit - 1;
                    hbar.LargeChange = fit;
                    hbar.SmallChange = 1;
                    hbar.Value = Math.Min(pos, Math.Max(0, list.Count - 1));
                }
                if (hbar.Visible != needH) hbar.Visible = needH;
            }
            finally { syncingBars = false; }
        }

        #endregion

        #region painting

        protected override void OnPaint(PaintEventArgs e)
        {
            invalidatePending = false;
            try { PaintGrid(e.Graphics); }
            catch (InvalidOperationException)
            {
                // A sheet changed from another thread while it was being painted: paint again.
                RequestRepaint();
            }
        }

        private void PaintGrid(Graphics g)
        {
            var s = ActiveSheet;
            if (s == null || initDepth > 0 || s.Initializing)
            {
                using (var b = new SolidBrush(SystemColors.ControlDark)) g.FillRectangle(b, ClientRectangle);
                return;
            }
            UpdateScrollBars(s);
            var lay = ComputeLayout(s);
            using (var b = new SolidBrush(s.GrayAreaBackColor)) g.FillRectangle(b, ClientRectangle);

            var oldClip = g.Clip;
            // Data cells: four blocks (frozen/scrolling rows x frozen/scrolling columns).
            PaintBlock(g, s, lay, lay.FrozenRows, lay.FrozenCols, new Rectangle(lay.RowHeaderW, lay.HeaderH, lay.FrozenRight - lay.RowHeaderW, lay.FrozenBottom - lay.HeaderH));
            PaintBlock(g, s, lay, lay.FrozenRows, lay.ScrollCols, Rectangle.FromLTRB(lay.FrozenRight, lay.HeaderH, lay.View.Right, lay.FrozenBottom));
            PaintBlock(g, s, lay, lay.ScrollRows, lay.FrozenCols, Rectangle.FromLTRB(lay.RowHeaderW, lay.FrozenBottom, lay.FrozenRight, lay.View.Bottom));
            PaintBlock(g, s, lay, lay.ScrollRows, lay.ScrollCols, Rectangle.FromLTRB(lay.FrozenRight, lay.FrozenBottom, lay.View.Right, lay.View.Bottom));

            // Column headers.
            if (lay.HeaderH > 0)
            {
                PaintHeaderBand(g, s, SheetArea.ColumnHeader, lay.HeaderRows, lay.FrozenCols, Rectangle.FromLTRB(lay.RowHeaderW, 0, lay.FrozenRight, lay.HeaderH));
                PaintHeaderBand(g, s, SheetArea.ColumnHeader, lay.HeaderRows, lay.ScrollCols, Rectangle.FromLTRB(lay.FrozenRight, 0, lay.View.Right, lay.HeaderH));
            }
            // Row headers.
            if (lay.RowHeaderW > 0)
            {
                PaintHeaderBand(g, s, SheetArea.RowHeader, lay.FrozenRows, lay.HeaderCols, Rectangle.FromLTRB(0, lay.HeaderH, lay.RowHeaderW, lay.FrozenBottom));
                PaintHeaderBand(g, s, SheetArea.RowHeader, lay.ScrollRows, lay.HeaderCols, Rectangle.FromLTRB(0, lay.FrozenBottom, lay.RowHeaderW, lay.View.Bottom));
            }
            // Corner.
            if (lay.HeaderH > 0 && lay.RowHeaderW > 0)
            {
                var corner = new Rectangle(0, 0, lay.RowHeaderW, lay.HeaderH);
                using (var b = new SolidBrush(SystemColors.Control)) g.FillRectangle(b, corner);
                using (var p = new Pen(SystemColors.ControlDark)) g.DrawRectangle(p, corner.X, corner.Y, corner.Width - 1, corner.Height - 1);
            }
            g.Clip = oldClip;
            // Lines under the frozen rows / right of the frozen columns.
            using (var p = new Pen(Color.FromArgb(96, 96, 96)))
            {
                if (lay.FrozenRows.Count > 0) g.DrawLine(p, 0, lay.FrozenBottom - 1, lay.View.Right, lay.FrozenBottom - 1);
                if (lay.FrozenCols.Count > 0) g.DrawLine(p, lay.FrozenRight - 1, 0, lay.FrozenRight - 1, lay.View.Bottom);
            }
            ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
        }

        /// <summary>Pixel rectangle of a span inside one block of rows and columns.</summary>
        private static Rectangle SpanRect(SheetView s, CellRange span, Seg rowSeg, Seg colSeg)
        {
            int y = rowSeg.Pos, x = colSeg.Pos, h = 0, w = 0;
            for (int r = span.Row; r < span.Row + span.RowCount; r++)
            {
                if (!s.rows.IsVisible(r)) continue;
                int size = Px(s.rows.SizeOf(r, SheetView.DefaultRowHeight));
                if (r < rowSeg.Index) y -= size;
                h += size;
            }
            for (int c = span.Column; c < span.Column + span.ColumnCount; c++)
            {
                if (!s.cols.IsVisible(c)) continue;
                int size = Px(s.cols.SizeOf(c, SheetView.DefaultColumnWidth));
                if (c < colSeg.Index) x -= size;
                w += size;
            }
            return new Rectangle(x, y, w, h);
        }

        private void PaintBlock(Graphics g, SheetView s, GridLayout lay, List<Seg> rowSegs, List<Seg> colSegs, Rectangle clip)
        {
            if (rowSegs.Count == 0 || colSegs.Count == 0 || clip.Width <= 0 || clip.Height <= 0) return;
            g.SetClip(clip);
            HashSet<CellRange> drawn = null;
            bool rowSelect = s.OperationMode == OperationMode.RowMode || s.SelectionUnit == SelectionUnit.Row;
            foreach (var rs in rowSegs)
            {
                foreach (var cs in colSegs)
                {
                    var span = s.spanModel.Find(rs.Index, cs.Index);
                    Rectangle rect;
                    int r = rs.Index, c = cs.Index;
                    if (span != null)
                    {
                        if (drawn == null) drawn = new HashSet<CellRange>();
                        if (!drawn.Add(span)) continue;
                        rect = SpanRect(s, span, rs, cs);
                        r = span.Row; c = span.Column;
                    }
                    else rect = new Rectangle(cs.Pos, rs.Pos, cs.Size, rs.Size);
                    PaintCell(g, s, SheetArea.Cells, r, c, rect, s.GetAreaText(SheetArea.Cells, r, c));
                    if (rowSelect && rs.Index == s.ActiveRowIndex)
                        using (var hb = new SolidBrush(Color.FromArgb(70, SystemColors.Highlight))) g.FillRectangle(hb, rect);
                    if (r == s.ActiveRowIndex && c == s.ActiveColumnIndex && editor == null)
                    {
                        using (var p = new Pen(Focused ? Color.Black : Color.Gray, 2))
                            g.DrawRectangle(p, rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2);
                    }
                }
            }
        }

        private void PaintHeaderBand(Graphics g, SheetView s, SheetArea area, List<Seg> rowSegs, List<Seg> colSegs, Rectangle clip)
        {
            if (rowSegs.Count == 0 || colSegs.Count == 0 || clip.Width <= 0 || clip.Height <= 0) return;
            g.SetClip(clip);
            foreach (var rs in rowSegs)
                foreach (var cs in colSegs)
                {
                    var rect = new Rectangle(cs.Pos, rs.Pos, cs.Size, rs.Size);
                    PaintCell(g, s, area, rs.Index, cs.Index, rect, s.GetHeaderDisplayText(area, rs.Index, cs.Index));
                }
        }

        private void PaintCell(Graphics g, SheetView s, SheetArea area, int r, int c, Rectangle rect, string text)
        {
            var st = s.GetStyle(area, r, c);
            using (var b = new SolidBrush(st.BackColor)) g.FillRectangle(b, rect);

            if (area == SheetArea.Cells)
            {
                using (var p = new Pen(s.HorizontalGridLine.Color)) g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
                using (var p = new Pen(s.VerticalGridLine.Color)) g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
            }
            else
            {
                using (var p = new Pen(SystemColors.ControlDark))
                {
                    g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
                    g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
                }
                using (var p = new Pen(SystemColors.ControlLightLight))
                {
                    g.DrawLine(p, rect.Left, rect.Top, rect.Right - 2, rect.Top);
                    g.DrawLine(p, rect.Left, rect.Top, rect.Left, rect.Bottom - 2);
                }
            }
            if (st.Border != null) st.Border.Paint(g, rect);

            if (string.IsNullOrEmpty(text)) return;
            bool wrap = st.CellType != null && (st.CellType.WordWrap || st.CellType.Multiline);
            var value = s.GetAreaValue(area, r, c);
            var h = st.HAlign;
            if (h == CellHorizontalAlignment.General)
                h = (value != null && (ValueText.IsNumber(value) || value is DateTime)) ? CellHorizontalAlignment.Right : CellHorizontalAlignment.Left;
            using (var sf = new StringFormat())
            {
                sf.Alignment = h == CellHorizontalAlignment.Center ? StringAlignment.Center : h == CellHorizontalAlignment.Right ? StringAlignment.Far : StringAlignment.Near;
                sf.LineAlignment = StringAlignment.Center;
                if (!wrap) sf.FormatFlags |= StringFormatFlags.NoWrap;
                sf.Trimming = StringTrimming.None;
                var tr = new RectangleF(rect.X + 2, rect.Y + 1, Math.Max(1, rect.Width - 4), Math.Max(1, rect.Height - 2));
                using (var b = new SolidBrush(st.ForeColor)) g.DrawString(text, st.Font, b, tr, sf);
            }
        }

        #endregion

        #region hit testing and input

        /// <summary>True when pt is on a data cell; row and col are that cell.</summary>
        private bool HitCell(SheetView s, Point pt, out int row, out int col)
        {
            row = -1; col = -1;
            var lay = ComputeLayout(s);
            if (!lay.View.Contains(pt) || pt.Y < lay.HeaderH || pt.X < lay.RowHeaderW) return false;
            foreach (var seg in (pt.Y < lay.FrozenBottom ? lay.FrozenRows : lay.ScrollRows)) if (pt.Y >= seg.Pos && pt.Y < seg.Pos + seg.Size) row = seg.Index;
            foreach (var seg in (pt.X < lay.FrozenRight ? lay.FrozenCols : lay.ScrollCols)) if (pt.X >= seg.Pos && pt.X < seg.Pos + seg.Size) col = seg.Index;
            return row >= 0 && col >= 0;
        }

        /// <summary>Moves the active cell (to the top-left of a span).</summary>
        private void MoveActiveCell(SheetView s, int row, int col)
        {
            if (row < 0 || col < 0 || row >= s.RowCount || col >= s.ColumnCount) return;
            var span = s.spanModel.Find(row, col);
            if (span != null) { row = span.Row; col = span.Column; }
            if (row == s.ActiveRowIndex && col == s.ActiveColumnIndex) return;
            s.ActiveRowIndex = row;
            s.ActiveColumnIndex = col;
            EnsureRowVisible(s, row);
            EnsureColumnVisible(s, col);
            RequestRepaint();
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            var s = ActiveSheet;
            if (s == null) return;
            EndEdit(true);
            if (CanFocus && !Focused) Focus();
            int row, col;
            if (HitCell(s, e.Location, out row, out col)) MoveActiveCell(s, row, col);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            var s = ActiveSheet;
            if (s == null) return;
            int row, col;
            if (HitCell(s, e.Location, out row, out col)) BeginEdit(null, EditModeReplace);
        }

        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); RequestRepaint(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); RequestRepaint(); }

        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right:
                case Keys.PageUp: case Keys.PageDown: case Keys.Home: case Keys.End:
                    return true;
            }
            return base.IsInputKey(keyData);
        }

        private int NextVisible(AxisStore store, int from, int dir, int count)
        {
            int i = from + dir;
            while (i >= 0 && i < count && !store.IsVisible(i)) i += dir;
            return (i >= 0 && i < count) ? i : from;
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled) return;
            var s = ActiveSheet;
            if (s == null) return;
            int r = s.ActiveRowIndex, c = s.ActiveColumnIndex;
            var span = s.spanModel.Find(r, c);
            switch (e.KeyCode)
            {
                case Keys.Up: MoveActiveCell(s, NextVisible(s.rows, r, -1, s.RowCount), c); break;
                case Keys.Down: MoveActiveCell(s, NextVisible(s.rows, span != null ? span.Row + span.RowCount - 1 : r, 1, s.RowCount), c); break;
                case Keys.Left: MoveActiveCell(s, r, NextVisible(s.cols, c, -1, s.ColumnCount)); break;
                case Keys.Right: MoveActiveCell(s, r, NextVisible(s.cols, span != null ? span.Column + span.ColumnCount - 1 : c, 1, s.ColumnCount)); break;
                case Keys.PageDown: MoveActiveCell(s, StepVisibleRows(s, r, Math.Max(1, RowsFitting(s))), c); break;
                case Keys.PageUp: MoveActiveCell(s, Math.Max(0, StepVisibleRows(s, r, -Math.Max(1, RowsFitting(s)))), c); break;
                case Keys.Home: MoveActiveCell(s, e.Control ? 0 : r, 0); break;
                case Keys.End: MoveActiveCell(s, e.Control ? s.RowCount - 1 : r, s.ColumnCount - 1); break;
                case Keys.F2: BeginEdit(null, EditModeReplace); break;
                case Keys.Delete:
                    if (s.AllowsEditing)
                    {
                        s.Cells[r, c].Text = "";
                        Change?.Invoke(this, new ChangeEventArgs(r));
                    }
                    break;
                default: return;
            }
            e.Handled = true;
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled || char.IsControl(e.KeyChar)) return;
            var s = ActiveSheet;
            if (s == null || !s.AllowsEditing) return;
            if (BeginEdit(e.KeyChar.ToString(), false)) e.Handled = true;
        }

        #endregion

        #region editing

        /// <summary>Opens a TextBox over the active cell; initialText replaces the cell text (typing), else the text is kept.</summary>
        private bool BeginEdit(string initialText, bool selectAll)
        {
            var s = ActiveSheet;
            if (s == null || editor != null || !s.AllowsEditing || !IsHandleCreated) return false;
            int r = s.ActiveRowIndex, c = s.ActiveColumnIndex;
            if (r >= s.RowCount || c >= s.ColumnCount) return false;
            EnsureRowVisible(s, r);
            EnsureColumnVisible(s, c);
            UpdateScrollBars(s);
            var lay = ComputeLayout(s);
            Rectangle? rect = null;
            foreach (var rs in lay.FrozenRows.Count > 0 && r < s.FrozenRowCount ? lay.FrozenRows : lay.ScrollRows)
                foreach (var cs in lay.FrozenCols.Count > 0 && c < s.FrozenColumnCount ? lay.FrozenCols : lay.ScrollCols)
                    if (rs.Index == r && cs.Index == c)
                    {
                        var span = s.spanModel.Find(r, c);
                        rect = span != null ? SpanRect(s, span, rs, cs) : new Rectangle(cs.Pos, rs.Pos, cs.Size, rs.Size);
                    }
            if (rect == null) return false;

            var st = s.GetStyle(SheetArea.Cells, r, c);
            editSheet = s; editRow = r; editCol = c;
            editOriginal = s.GetAreaText(SheetArea.Cells, r, c);
            var tb = new TextBox
            {
                BorderStyle = BorderStyle.None,
                Font = st.Font,
                BackColor = st.BackColor,
                ForeColor = st.ForeColor,
                Text = initialText ?? editOriginal,
                Multiline = false,
            };
            var rc = rect.Value;
            tb.SetBounds(rc.X + 2, rc.Y + Math.Max(1, (rc.Height - tb.PreferredHeight) / 2), Math.Max(8, rc.Width - 4), Math.Min(rc.Height - 2, tb.PreferredHeight));
            tb.KeyDown += Editor_KeyDown;
            tb.LostFocus += (o, ev) => { if (editor != null && !endingEdit) EndEdit(true); };
            editor = tb;
            Controls.Add(tb);
            tb.BringToFront();
            tb.Focus();
            if (initialText != null || !selectAll) tb.Select(tb.TextLength, 0); else tb.SelectAll();
            RequestRepaint();
            return true;
        }

        private void Editor_KeyDown(object sender, KeyEventArgs e)
        {
            var s = editSheet;
            switch (e.KeyCode)
            {
                case Keys.Enter:
                    EndEdit(true);
                    if (s != null) MoveActiveCell(s, NextVisible(s.rows, s.ActiveRowIndex, 1, s.RowCount), s.ActiveColumnIndex);
                    e.Handled = e.SuppressKeyPress = true; break;
                case Keys.Escape:
                    EndEdit(false); e.Handled = e.SuppressKeyPress = true; break;
                case Keys.Up:
                case Keys.Down:
                    EndEdit(true);
                    if (s != null) MoveActiveCell(s, NextVisible(s.rows, s.ActiveRowIndex, e.KeyCode == Keys.Up ? -1 : 1, s.RowCount), s.ActiveColumnIndex);
                    e.Handled = e.SuppressKeyPress = true; break;
                case Keys.Tab:
                    EndEdit(true);
                    if (s != null) MoveActiveCell(s, s.ActiveRowIndex, NextVisible(s.cols, s.ActiveColumnIndex, e.Shift ? -1 : 1, s.ColumnCount));
                    e.Handled = e.SuppressKeyPress = true; break;
            }
        }

        /// <summary>Closes the editor; commit writes its text into the cell (Change is raised when it differs).</summary>
        private void EndEdit(bool commit)
        {
            if (editor == null || endingEdit) return;
            endingEdit = true;
            try
            {
                var tb = editor;
                var s = editSheet;
                editor = null;
                if (commit && s != null && tb.Text != editOriginal)
                {
                    s.SetAreaText(SheetArea.Cells, editRow, editCol, tb.Text);
                    Change?.Invoke(this, new ChangeEventArgs(editRow));
                }
                bool hadFocus = tb.Focused;
                Controls.Remove(tb);
                tb.Dispose();
                editSheet = null;
                if (hadFocus && CanFocus) Focus();
                RequestRepaint();
            }
            finally { endingEdit = false; }
        }

        internal void EndEditIfReadOnly(SheetView s)
        {
            if (editor != null && editSheet == s && !s.AllowsEditing) EndEdit(true);
        }

        #endregion
    }
}
