using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Text;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1Chart
{
    /// <summary>
    /// A 2D chart drawn with System.Drawing: two chart groups of series on an X axis and the Y
    /// (group 0) and Y2 (group 1) axes, with grid lines, tick labels, axis titles, header,
    /// footer, legend and free labels. <see cref="GetImage(ImageFormat)"/> draws it into a bitmap.
    /// </summary>
    public class C1Chart : Control, ISupportInitialize
    {
        private int _initCount;
        private string _propBag = "";

        public C1Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            BackColor = Color.White;
            Size = new Size(300, 200);
        }

        public Area ChartArea { get; } = new Area();
        public ChartGroupsCollection ChartGroups { get; } = new ChartGroupsCollection();
        public ChartLabels ChartLabels { get; } = new ChartLabels();
        public Title Header { get; } = new Title();
        public Title Footer { get; } = new Title();
        public Legend Legend { get; } = new Legend();
        public ChartStyle Style { get; } = new ChartStyle();

        [DefaultValue(null)]
        public object DataSource { get; set; }

        /// <summary>
        /// The designer's serialized chart settings. The text is kept as given; settings are made
        /// through the object model instead.
        /// </summary>
        [Browsable(false)]
        public string PropBag
        {
            get => _propBag;
            set => _propBag = value ?? "";
        }

        public void BeginInit() { _initCount++; }

        public void EndInit()
        {
            if (_initCount > 0) _initCount--;
            if (_initCount == 0) Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (_initCount > 0) return;
            Draw(e.Graphics, ClientRectangle);
        }

        /// <summary>The chart at the control's size. Any format gives a bitmap (metafiles cannot be written here).</summary>
        public Image GetImage() => GetImage(ImageFormat.Png, Size);

        public Image GetImage(ImageFormat format) => GetImage(format, Size);

        public Image GetImage(ImageFormat format, Size size)
        {
            if (size.Width <= 0 || size.Height <= 0) size = new Size(400, 300);
            var bmp = new Bitmap(size.Width, size.Height, PixelFormat.Format32bppArgb);
            bmp.SetResolution(96, 96);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(BackColor.A == 0 ? Color.White : BackColor);
                Draw(g, new Rectangle(Point.Empty, size));
            }
            return bmp;
        }

        public void SaveImage(string fileName, ImageFormat format) => SaveImage(fileName, format, Size);

        public void SaveImage(string fileName, ImageFormat format, Size size)
        {
            using (var img = GetImage(format, size)) img.Save(fileName, RasterFormat(format));
        }

        public void SaveImage(Stream stream, ImageFormat format, Size size)
        {
            using (var img = GetImage(format, size)) img.Save(stream, RasterFormat(format));
        }

        private static ImageFormat RasterFormat(ImageFormat f) =>
            f == null || f.Guid == ImageFormat.Emf.Guid || f.Guid == ImageFormat.Wmf.Guid ? ImageFormat.Png : f;

        // ---- drawing ------------------------------------------------------------------------

        private sealed class AxisScale
        {
            public double Min, Max;
            public float P0, P1; // pixel positions of Min and Max
            public float Map(double v) => Max == Min ? P0 : (float)(P0 + (v - Min) / (Max - Min) * (P1 - P0));
        }

        private static double NiceStep(double range, int targetTicks)
        {
            if (range <= 0 || double.IsNaN(range) || double.IsInfinity(range)) return 1;
            double raw = range / Math.Max(1, targetTicks);
            double mag = Math.Pow(10, Math.Floor(Math.Log10(raw)));
            double f = raw / mag;
            double nice = f < 1.5 ? 1 : f < 3 ? 2 : f < 7 ? 5 : 10;
            return nice * mag;
        }

        private static bool IsDate(Axis a) => a.AnnoFormat >= FormatEnum.DateGeneral;

        private static void Range(Axis axis, IEnumerable<double> values, bool includeZero, out double min, out double max)
        {
            var vs = values.Where(v => !double.IsNaN(v) && !double.IsInfinity(v)).ToList();
            double dmin = vs.Count > 0 ? vs.Min() : 0, dmax = vs.Count > 0 ? vs.Max() : 1;
            if (includeZero) { dmin = Math.Min(0, dmin); dmax = Math.Max(0, dmax); }
            if (dmax <= dmin) { dmax = dmin + 1; }
            min = axis.AutoMin ? dmin : axis.Min;
            max = axis.AutoMax ? dmax : axis.Max;
            if (!IsDate(axis))
            {
                double step = NiceStep(max - min, 8);
                if (axis.AutoMin) min = Math.Floor(min / step) * step;
                if (axis.AutoMax) max = Math.Ceiling(max / step) * step;
            }
            if (max <= min) max = min + 1;
        }

        private static double MajorUnit(Axis a, double min, double max)
        {
            if (!a.AutoMajor && a.UnitMajor > 0) return a.UnitMajor;
            return NiceStep(max - min, 8);
        }

        private static IEnumerable<double> Ticks(double min, double max, double unit)
        {
            if (unit <= 0 || (max - min) / unit > 500) yield break;
            double eps = unit * 1e-6;
            double start = Math.Ceiling((min - eps) / unit) * unit;
            for (double v = start; v <= max + eps; v += unit) yield return Math.Abs(v) < eps ? 0 : v;
        }

        private static Pen MakePen(Color c, float w, LinePatternEnum p)
        {
            var pen = new Pen(c, Math.Max(1f, w));
            switch (p)
            {
                case LinePatternEnum.Dash: pen.DashStyle = DashStyle.Dash; break;
                case LinePatternEnum.Dot: pen.DashStyle = DashStyle.Dot; break;
                case LinePatternEnum.DashDot: pen.DashStyle = DashStyle.DashDot; break;
                case LinePatternEnum.DashDotDot: pen.DashStyle = DashStyle.DashDotDot; break;
            }
            return pen;
        }

        private Font FontOf(Font f) => f ?? Style.Font ?? Font;

        /// <summary>Draws the whole chart into <paramref name="bounds"/>.</summary>
        public void Draw(Graphics g, Rectangle bounds)
        {
            var state = g.Save();
            try
            {
                g.SmoothingMode = SmoothingMode.AntiAlias;
                g.TextRenderingHint = TextRenderingHint.AntiAlias;
                g.SetClip(bounds);
                Color back = Style.BackColor.A != 0 ? Style.BackColor : BackColor;
                if (back.A != 0) using (var b = new SolidBrush(back)) g.FillRectangle(b, bounds);
                DrawBorder(g, Style.Border, bounds);

                var area = RectangleF.Inflate(bounds, -6, -6);
                area = DrawTitle(g, Header, area, true);
                area = DrawTitle(g, Footer, area, false);
                area = DrawLegend(g, area);
                if (ChartArea.Style.BackColor.A != 0) using (var b = new SolidBrush(ChartArea.Style.BackColor)) g.FillRectangle(b, area);

                _curX = _curY = null;
                var groups = ChartGroups.Where(gr => gr.Visible && gr.ChartData.SeriesList.Any(s => s.Visible)).ToList();
                var pie = groups.FirstOrDefault(gr => gr.ChartType == Chart2DTypeEnum.Pie);
                if (pie != null) DrawPie(g, pie, area);
                else DrawXY(g, groups, area);

                DrawLabels(g, bounds);
            }
            finally
            {
                g.Restore(state);
            }
        }

        private static void DrawBorder(Graphics g, ChartBorder border, RectangleF r)
        {
            if (border.BorderStyle == BorderStyleEnum.None || border.Thickness <= 0) return;
            var pattern = border.BorderStyle == BorderStyleEnum.Dashed ? LinePatternEnum.Dash :
                border.BorderStyle == BorderStyleEnum.Dotted ? LinePatternEnum.Dot :
                border.BorderStyle == BorderStyleEnum.DashDot ? LinePatternEnum.DashDot :
                border.BorderStyle == BorderStyleEnum.DashDotDot ? LinePatternEnum.DashDotDot : LinePatternEnum.Solid;
            using (var p = MakePen(border.Color, border.Thickness, pattern))
                g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1);
        }

        private static StringFormat Align(AlignHorzEnum h, AlignVertEnum v)
        {
            var f = new StringFormat();
            f.Alignment = h == AlignHorzEnum.Center ? StringAlignment.Center : h == AlignHorzEnum.Far ? StringAlignment.Far : StringAlignment.Near;
            f.LineAlignment = v == AlignVertEnum.Top ? StringAlignment.Near : v == AlignVertEnum.Bottom ? StringAlignment.Far : StringAlignment.Center;
            return f;
        }

        private RectangleF DrawTitle(Graphics g, Title t, RectangleF area, bool top)
        {
            if (!t.Visible || string.IsNullOrEmpty(t.Text)) return area;
            var font = FontOf(t.Style.Font);
            var sz = g.MeasureString(t.Text, font, (int)area.Width);
            var r = new RectangleF(area.X, top ? area.Y : area.Bottom - sz.Height, area.Width, sz.Height);
            if (t.Style.BackColor.A != 0) using (var b = new SolidBrush(t.Style.BackColor)) g.FillRectangle(b, r);
            var h = t.Style.HorizontalAlignment == AlignHorzEnum.General ? AlignHorzEnum.Center : t.Style.HorizontalAlignment;
            using (var b = new SolidBrush(t.Style.ForeColor))
            using (var f = Align(h, AlignVertEnum.Center))
                g.DrawString(t.Text, font, b, r, f);
            DrawBorder(g, t.Style.Border, r);
            return top ? RectangleF.FromLTRB(area.Left, r.Bottom + 4, area.Right, area.Bottom)
                       : RectangleF.FromLTRB(area.Left, area.Top, area.Right, r.Top - 4);
        }

        private RectangleF DrawLegend(Graphics g, RectangleF area)
        {
            if (!Legend.Visible) return area;
            var entries = ChartGroups.SelectMany(gr => gr.ChartData.SeriesList).Where(s => s.Visible && s.LegendEntry && !string.IsNullOrEmpty(s.Label)).ToList();
            if (entries.Count == 0) return area;
            var font = FontOf(Legend.Style.Font);
            float lh = font.GetHeight(g) + 2;
            float w = entries.Max(s => g.MeasureString(s.Label, font).Width) + 28;
            if (!string.IsNullOrEmpty(Legend.Text)) w = Math.Max(w, g.MeasureString(Legend.Text, font).Width + 8);
            float h = lh * entries.Count + (string.IsNullOrEmpty(Legend.Text) ? 0 : lh) + 6;
            var r = new RectangleF(area.Right - w, area.Top + (area.Height - h) / 2, w, h);
            if (Legend.Style.BackColor.A != 0) using (var b = new SolidBrush(Legend.Style.BackColor)) g.FillRectangle(b, r);
            DrawBorder(g, Legend.Style.Border, r);
            float y = r.Top + 3;
            using (var tb = new SolidBrush(Legend.Style.ForeColor))
            {
                if (!string.IsNullOrEmpty(Legend.Text)) { g.DrawString(Legend.Text, font, tb, r.Left + 4, y); y += lh; }
                foreach (var s in entries)
                {
                    using (var p = MakePen(s.LineStyle.Color, s.LineStyle.Thickness, s.LineStyle.Pattern))
                        g.DrawLine(p, r.Left + 4, y + lh / 2, r.Left + 20, y + lh / 2);
                    DrawSymbol(g, s.SymbolStyle, new PointF(r.Left + 12, y + lh / 2));
                    g.DrawString(s.Label, font, tb, r.Left + 24, y);
                    y += lh;
                }
            }
            return RectangleF.FromLTRB(area.Left, area.Top, r.Left - 6, area.Bottom);
        }

        private void DrawXY(Graphics g, List<ChartGroup> groups, RectangleF area)
        {
            var ax = ChartArea.AxisX;
            var ay = ChartArea.AxisY;
            var ay2 = ChartArea.AxisY2;
            var g0 = groups.Where(gr => gr.Index == 0).ToList();
            var g1 = groups.Where(gr => gr.Index == 1).ToList();
            bool bars = groups.Any(gr => gr.ChartType == Chart2DTypeEnum.Bar || gr.ChartType == Chart2DTypeEnum.Histogram);

            var xs = groups.SelectMany(gr => gr.ChartData.SeriesList.Where(s => s.Visible)).SelectMany(s => s.Points().Select(p => p.Key)).ToList();
            double xmin, xmax;
            Range(ax, xs, false, out xmin, out xmax);
            if (bars && ax.AutoMin && ax.AutoMax && xs.Count > 0) { xmin -= 0.5; xmax += 0.5; }
            double ymin, ymax, y2min = 0, y2max = 1;
            Range(ay, g0.SelectMany(gr => gr.ChartData.SeriesList.Where(s => s.Visible)).SelectMany(s => s.Points().Select(p => p.Value)), bars, out ymin, out ymax);
            bool hasY2 = g1.Count > 0;
            if (hasY2) Range(ay2, g1.SelectMany(gr => gr.ChartData.SeriesList.Where(s => s.Visible)).SelectMany(s => s.Points().Select(p => p.Value)), bars, out y2min, out y2max);

            double xu = MajorUnit(ax, xmin, xmax), yu = MajorUnit(ay, ymin, ymax), y2u = hasY2 ? MajorUnit(ay2, y2min, y2max) : 1;
            var xTicks = Ticks(xmin, xmax, xu).ToList();
            var yTicks = Ticks(ymin, ymax, yu).ToList();
            var y2Ticks = hasY2 ? Ticks(y2min, y2max, y2u).ToList() : new List<double>();

            var fx = FontOf(ax.Font);
            var fy = FontOf(ay.Font);
            var fy2 = FontOf(ay2.Font);
            bool xLabels = ax.Visible && ax.TickLabels != TickLabelsEnum.None;
            bool yLabels = ay.Visible && ay.TickLabels != TickLabelsEnum.None;
            bool y2Labels = hasY2 && ay2.Visible && ay2.TickLabels != TickLabelsEnum.None;
            float tick = 5;

            float xLabH = xLabels ? fx.GetHeight(g) + 2 : 0;
            float yLabW = yLabels && yTicks.Count > 0 ? yTicks.Max(v => g.MeasureString(ay.FormatValue(v), fy).Width) + 2 : 0;
            float y2LabW = y2Labels && y2Ticks.Count > 0 ? y2Ticks.Max(v => g.MeasureString(ay2.FormatValue(v), fy2).Width) + 2 : 0;
            float xTitleH = ax.Visible && !string.IsNullOrEmpty(ax.Text) ? fx.GetHeight(g) + 2 : 0;
            float yTitleW = ay.Visible && !string.IsNullOrEmpty(ay.Text) ? fy.GetHeight(g) + 2 : 0;
            float y2TitleW = hasY2 && ay2.Visible && !string.IsNullOrEmpty(ay2.Text) ? fy2.GetHeight(g) + 2 : 0;
            float lastLabelHalf = xLabels && xTicks.Count > 0 ? g.MeasureString(ax.FormatValue(xTicks.Last()), fx).Width / 2 : 0;

            bool xTop = ax.Compass == CompassEnum.North;
            bool yRight = ay.Compass == CompassEnum.East;
            float left = area.Left + (yRight ? y2LabW + y2TitleW + (hasY2 ? tick : 0) : yLabW + yTitleW + tick) + 2;
            float right = area.Right - Math.Max(lastLabelHalf, (yRight ? yLabW + yTitleW + tick : y2LabW + y2TitleW + (hasY2 ? tick : 0))) - 2;
            float topEdge = area.Top + fy.GetHeight(g) / 2 + (xTop ? xLabH + xTitleH + tick : 0);
            float bottomEdge = area.Bottom - (xTop ? 0 : xLabH + xTitleH + tick) - 2;
            if (right - left < 20 || bottomEdge - topEdge < 20) return;
            var plot = RectangleF.FromLTRB(left, topEdge, right, bottomEdge);
            if (ChartArea.PlotArea.BackColor.A != 0) using (var b = new SolidBrush(ChartArea.PlotArea.BackColor)) g.FillRectangle(b, plot);

            _curX = null; _curY = null;
            var sx = new AxisScale { Min = xmin, Max = xmax, P0 = ax.Reversed ? plot.Right : plot.Left, P1 = ax.Reversed ? plot.Left : plot.Right };
            var sy = new AxisScale { Min = ymin, Max = ymax, P0 = ay.Reversed ? plot.Top : plot.Bottom, P1 = ay.Reversed ? plot.Bottom : plot.Top };
            var sy2 = new AxisScale { Min = y2min, Max = y2max, P0 = ay2.Reversed ? plot.Top : plot.Bottom, P1 = ay2.Reversed ? plot.Bottom : plot.Top };

            _curX = sx;
            _curY = sy;
            Action drawGrids = () =>
            {
                DrawGrid(g, ax, xmin, xmax, xu, v => { float x = sx.Map(v); return new[] { new PointF(x, plot.Top), new PointF(x, plot.Bottom) }; });
                DrawGrid(g, ay, ymin, ymax, yu, v => { float y = sy.Map(v); return new[] { new PointF(plot.Left, y), new PointF(plot.Right, y) }; });
                if (hasY2) DrawGrid(g, ay2, y2min, y2max, y2u, v => { float y = sy2.Map(v); return new[] { new PointF(plot.Left, y), new PointF(plot.Right, y) }; });
            };
            Action drawAxes = () =>
            {
                // X axis.
                if (ax.Visible)
                {
                    float y = xTop ? plot.Top : plot.Bottom;
                    float dir = xTop ? -1 : 1;
                    using (var p = new Pen(ax.ForeColor, Math.Max(1, ax.Thickness))) g.DrawLine(p, plot.Left, y, plot.Right, y);
                    using (var p = new Pen(ax.ForeColor))
                    using (var b = new SolidBrush(ax.ForeColor))
                    using (var f = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = xTop ? StringAlignment.Far : StringAlignment.Near })
                    {
                        foreach (var v in xTicks)
                        {
                            float x = sx.Map(v);
                            TickMark(g, p, ax.TickMajor, x, y, 0, dir, tick);
                            if (xLabels) g.DrawString(ax.FormatValue(v), fx, b, x, y + dir * (tick + 1), f);
                        }
                        if (ax.TickMinor != TickMarksEnum.None && ax.UnitMinor > 0)
                            foreach (var v in Ticks(xmin, xmax, ax.UnitMinor)) TickMark(g, p, ax.TickMinor, sx.Map(v), y, 0, dir, tick / 2);
                        if (xTitleH > 0)
                        {
                            f.LineAlignment = xTop ? StringAlignment.Near : StringAlignment.Far;
                            g.DrawString(ax.Text, fx, b, (plot.Left + plot.Right) / 2, xTop ? area.Top : area.Bottom, f);
                        }
                    }
                }
                DrawYAxis(g, ay, sy, yTicks, ymin, ymax, plot, area, fy, yLabels, yTitleW, tick, yRight);
                if (hasY2) DrawYAxis(g, ay2, sy2, y2Ticks, y2min, y2max, plot, area, fy2, y2Labels, y2TitleW, tick, !yRight);
            };

            bool onTop = ax.OnTop || ay.OnTop;
            if (!onTop) { drawGrids(); drawAxes(); } else drawGrids();

            var clip = g.Clip;
            g.SetClip(RectangleF.Inflate(plot, 1, 1), CombineMode.Intersect);
            int barSeries = groups.Where(gr => gr.ChartType == Chart2DTypeEnum.Bar || gr.ChartType == Chart2DTypeEnum.Histogram).Sum(gr => gr.ChartData.SeriesList.Count(s => s.Visible));
            int barIndex = 0;
            foreach (var gr in groups)
            {
                var ys = gr.Index == 1 ? sy2 : sy;
                foreach (var s in gr.ChartData.SeriesList.Where(s => s.Visible))
                {
                    var pts = s.Points().Select(p => new PointF(sx.Map(p.Key), ys.Map(p.Value))).ToArray();
                    switch (gr.ChartType)
                    {
                        case Chart2DTypeEnum.Bar:
                        case Chart2DTypeEnum.Histogram:
                            DrawBars(g, s, pts, s.Points().Select(p => p.Key).ToList(), sx, ys, barIndex++, barSeries);
                            break;
                        case Chart2DTypeEnum.Area:
                            DrawArea(g, s, pts, ys.Map(Math.Max(ys.Min, Math.Min(ys.Max, 0))));
                            break;
                        case Chart2DTypeEnum.Step:
                            DrawSeries(g, s, StepPoints(pts), false);
                            break;
                        default:
                            DrawSeries(g, s, pts, true);
                            break;
                    }
                }
            }
            g.Clip = clip;
            if (onTop) drawAxes();
        }

        private static PointF[] StepPoints(PointF[] pts)
        {
            var r = new List<PointF>();
            for (int i = 0; i < pts.Length; i++)
            {
                if (i > 0) r.Add(new PointF(pts[i].X, pts[i - 1].Y));
                r.Add(pts[i]);
            }
            return r.ToArray();
        }

        private static void TickMark(Graphics g, Pen p, TickMarksEnum kind, float x, float y, float dx, float dy, float len)
        {
            if (kind == TickMarksEnum.None) return;
            float a = kind == TickMarksEnum.Inside ? -len : kind == TickMarksEnum.Cross ? -len : 0;
            float b = kind == TickMarksEnum.Inside ? 0 : len;
            if (dx == 0) g.DrawLine(p, x, y + dy * a, x, y + dy * b);
            else g.DrawLine(p, x + dx * a, y, x + dx * b, y);
        }

        private void DrawYAxis(Graphics g, Axis a, AxisScale s, List<double> ticks, double min, double max, RectangleF plot, RectangleF area, Font font, bool labels, float titleW, float tick, bool right)
        {
            if (!a.Visible) return;
            float x = right ? plot.Right : plot.Left;
            float dir = right ? 1 : -1;
            using (var p = new Pen(a.ForeColor, Math.Max(1, a.Thickness))) g.DrawLine(p, x, plot.Top, x, plot.Bottom);
            using (var p = new Pen(a.ForeColor))
            using (var b = new SolidBrush(a.ForeColor))
            using (var f = new StringFormat { Alignment = right ? StringAlignment.Near : StringAlignment.Far, LineAlignment = StringAlignment.Center })
            {
                foreach (var v in ticks)
                {
                    float y = s.Map(v);
                    TickMark(g, p, a.TickMajor, x, y, dir, 0, tick);
                    if (labels) g.DrawString(a.FormatValue(v), font, b, x + dir * (tick + 1), y, f);
                }
                if (a.TickMinor != TickMarksEnum.None && a.UnitMinor > 0)
                    foreach (var v in Ticks(min, max, a.UnitMinor)) TickMark(g, p, a.TickMinor, x, s.Map(v), dir, 0, tick / 2);
                if (titleW > 0)
                {
                    var st = g.Save();
                    float tx = right ? area.Right - titleW / 2 : area.Left + titleW / 2;
                    g.TranslateTransform(tx, (plot.Top + plot.Bottom) / 2);
                    g.RotateTransform(right ? 90 : -90);
                    using (var cf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                        g.DrawString(a.Text, font, b, 0, 0, cf);
                    g.Restore(st);
                }
            }
        }

        private static void DrawGrid(Graphics g, Axis a, double min, double max, double major, Func<double, PointF[]> line)
        {
            if (!a.Visible) return;
            if (a.GridMinor.Visible)
            {
                double unit = !a.GridMinor.AutoSpace && a.GridMinor.Spacing > 0 ? a.GridMinor.Spacing : a.UnitMinor > 0 ? a.UnitMinor : major / 5;
                using (var p = MakePen(a.GridMinor.Color, a.GridMinor.Thickness, a.GridMinor.Pattern))
                    foreach (var v in Ticks(min, max, unit)) { var l = line(v); g.DrawLine(p, l[0], l[1]); }
            }
            if (a.GridMajor.Visible)
            {
                double unit = !a.GridMajor.AutoSpace && a.GridMajor.Spacing > 0 ? a.GridMajor.Spacing : major;
                using (var p = MakePen(a.GridMajor.Color, a.GridMajor.Thickness, a.GridMajor.Pattern))
                    foreach (var v in Ticks(min, max, unit)) { var l = line(v); g.DrawLine(p, l[0], l[1]); }
            }
        }

        private static void DrawSeries(Graphics g, ChartDataSeries s, PointF[] pts, bool allowSpline)
        {
            if (pts.Length == 0) return;
            if (s.LineStyle.Pattern != LinePatternEnum.None && s.LineStyle.Thickness > 0 && pts.Length > 1)
            {
                using (var p = MakePen(s.LineStyle.Color, s.LineStyle.Thickness, s.LineStyle.Pattern))
                {
                    p.LineJoin = LineJoin.Round;
                    if (allowSpline && s.FitType != FitTypeEnum.Line && pts.Length > 2) g.DrawCurve(p, pts, 0.5f);
                    else g.DrawLines(p, pts);
                }
            }
            foreach (var pt in pts) DrawSymbol(g, s.SymbolStyle, pt);
        }

        private static void DrawArea(Graphics g, ChartDataSeries s, PointF[] pts, float baseY)
        {
            if (pts.Length < 2) { DrawSeries(g, s, pts, false); return; }
            var poly = new List<PointF> { new PointF(pts[0].X, baseY) };
            poly.AddRange(pts);
            poly.Add(new PointF(pts[pts.Length - 1].X, baseY));
            var c = s.FillStyle.Color1.IsEmpty ? s.LineStyle.Color : s.FillStyle.Color1;
            using (var b = new SolidBrush(Color.FromArgb(c.A == 255 ? 160 : c.A, c))) g.FillPolygon(b, poly.ToArray());
            DrawSeries(g, s, pts, false);
        }

        private static void DrawBars(Graphics g, ChartDataSeries s, PointF[] pts, List<double> xs, AxisScale sx, AxisScale sy, int index, int count)
        {
            if (pts.Length == 0) return;
            double spacing = 1;
            if (xs.Count > 1)
            {
                var sorted = xs.OrderBy(v => v).ToList();
                spacing = Enumerable.Range(1, sorted.Count - 1).Select(i => sorted[i] - sorted[i - 1]).Where(d => d > 0).DefaultIfEmpty(1).Min();
            }
            float full = Math.Abs(sx.Map(sx.Min + spacing) - sx.Map(sx.Min)) * 0.8f;
            float w = full / Math.Max(1, count);
            float baseY = sy.Map(Math.Max(sy.Min, Math.Min(sy.Max, 0)));
            var c = s.FillStyle.Color1.IsEmpty ? s.LineStyle.Color : s.FillStyle.Color1;
            using (var b = new SolidBrush(c))
            using (var p = new Pen(Color.FromArgb(Math.Max(0, c.R - 60), Math.Max(0, c.G - 60), Math.Max(0, c.B - 60))))
            {
                foreach (var pt in pts)
                {
                    float x = pt.X - full / 2 + index * w;
                    var r = RectangleF.FromLTRB(x, Math.Min(pt.Y, baseY), x + w, Math.Max(pt.Y, baseY));
                    g.FillRectangle(b, r);
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
                }
            }
        }

        private void DrawPie(Graphics g, ChartGroup group, RectangleF area)
        {
            var series = group.ChartData.SeriesList.Where(s => s.Visible).ToList();
            var values = series.Select(s => Math.Max(0, s.Points().Select(p => p.Value).DefaultIfEmpty(0).First())).ToList();
            double total = values.Sum();
            if (total <= 0) return;
            float d = Math.Min(area.Width, area.Height) - 10;
            var r = new RectangleF(area.Left + (area.Width - d) / 2, area.Top + (area.Height - d) / 2, d, d);
            float start = -90;
            for (int i = 0; i < series.Count; i++)
            {
                float sweep = (float)(values[i] / total * 360);
                var c = series[i].FillStyle.Color1.IsEmpty ? series[i].LineStyle.Color : series[i].FillStyle.Color1;
                using (var b = new SolidBrush(c)) g.FillPie(b, r.X, r.Y, r.Width, r.Height, start, sweep);
                g.DrawPie(Pens.White, r.X, r.Y, r.Width, r.Height, start, sweep);
                start += sweep;
            }
        }

        private static void DrawSymbol(Graphics g, ChartSymbolStyle st, PointF c)
        {
            if (st.Shape == SymbolShapeEnum.None || st.Size <= 0) return;
            float h = st.Size / 2f;
            var outline = st.OutlineColor.IsEmpty ? st.Color : st.OutlineColor;
            using (var b = new SolidBrush(st.Color))
            using (var p = new Pen(outline))
            {
                switch (st.Shape)
                {
                    case SymbolShapeEnum.Dot:
                    case SymbolShapeEnum.Circle:
                        g.FillEllipse(b, c.X - h, c.Y - h, st.Size, st.Size);
                        g.DrawEllipse(p, c.X - h, c.Y - h, st.Size, st.Size);
                        break;
                    case SymbolShapeEnum.Box:
                    case SymbolShapeEnum.Square:
                        g.FillRectangle(b, c.X - h, c.Y - h, st.Size, st.Size);
                        g.DrawRectangle(p, c.X - h, c.Y - h, st.Size, st.Size);
                        break;
                    case SymbolShapeEnum.Diamond:
                    case SymbolShapeEnum.OpenDiamond:
                        {
                            var pts = new[] { new PointF(c.X, c.Y - h), new PointF(c.X + h, c.Y), new PointF(c.X, c.Y + h), new PointF(c.X - h, c.Y) };
                            if (st.Shape == SymbolShapeEnum.Diamond) g.FillPolygon(b, pts);
                            g.DrawPolygon(p, pts);
                        }
                        break;
                    case SymbolShapeEnum.Tri:
                    case SymbolShapeEnum.OpenTri:
                        {
                            var pts = new[] { new PointF(c.X, c.Y - h), new PointF(c.X + h, c.Y + h), new PointF(c.X - h, c.Y + h) };
                            if (st.Shape == SymbolShapeEnum.Tri) g.FillPolygon(b, pts);
                            g.DrawPolygon(p, pts);
                        }
                        break;
                    case SymbolShapeEnum.InvertedTri:
                    case SymbolShapeEnum.OpenInvertedTri:
                        {
                            var pts = new[] { new PointF(c.X, c.Y + h), new PointF(c.X + h, c.Y - h), new PointF(c.X - h, c.Y - h) };
                            if (st.Shape == SymbolShapeEnum.InvertedTri) g.FillPolygon(b, pts);
                            g.DrawPolygon(p, pts);
                        }
                        break;
                    case SymbolShapeEnum.Star:
                        {
                            var pts = new PointF[10];
                            for (int i = 0; i < 10; i++)
                            {
                                double ang = -Math.PI / 2 + i * Math.PI / 5;
                                float rr = i % 2 == 0 ? h : h / 2.5f;
                                pts[i] = new PointF(c.X + (float)(rr * Math.Cos(ang)), c.Y + (float)(rr * Math.Sin(ang)));
                            }
                            g.FillPolygon(b, pts);
                        }
                        break;
                    case SymbolShapeEnum.VerticalLine:
                        g.DrawLine(p, c.X, c.Y - h, c.X, c.Y + h);
                        break;
                    case SymbolShapeEnum.HorizontalLine:
                        g.DrawLine(p, c.X - h, c.Y, c.X + h, c.Y);
                        break;
                    case SymbolShapeEnum.Cross:
                        g.DrawLine(p, c.X, c.Y - h, c.X, c.Y + h);
                        g.DrawLine(p, c.X - h, c.Y, c.X + h, c.Y);
                        break;
                    case SymbolShapeEnum.DiagCross:
                        g.DrawLine(p, c.X - h, c.Y - h, c.X + h, c.Y + h);
                        g.DrawLine(p, c.X - h, c.Y + h, c.X + h, c.Y - h);
                        break;
                }
            }
        }

        // The axes of the plot drawn last in the current Draw call, for labels at data coordinates.
        private AxisScale _curX, _curY;

        private void DrawLabels(Graphics g, Rectangle bounds)
        {
            foreach (var l in ChartLabels.LabelsCollection)
            {
                if (!l.Visible || string.IsNullOrEmpty(l.Text)) continue;
                var font = FontOf(l.Style.Font ?? ChartLabels.DefaultLabelStyle.Font);
                SizeF sz = l.Size.Width > 0 && l.Size.Height > 0 ? (SizeF)l.Size : g.MeasureString(l.Text, font) + new SizeF(4, 2);
                PointF at = AttachPoint(l, bounds);
                float x = at.X, y = at.Y;
                switch (l.Compass)
                {
                    case LabelCompassEnum.North: x -= sz.Width / 2; y -= sz.Height + l.Offset; break;
                    case LabelCompassEnum.South: x -= sz.Width / 2; y += l.Offset; break;
                    case LabelCompassEnum.West: x -= sz.Width + l.Offset; y -= sz.Height / 2; break;
                    case LabelCompassEnum.NorthEast: x += l.Offset; y -= sz.Height + l.Offset; break;
                    case LabelCompassEnum.NorthWest: x -= sz.Width + l.Offset; y -= sz.Height + l.Offset; break;
                    case LabelCompassEnum.SouthEast: x += l.Offset; y += l.Offset; break;
                    case LabelCompassEnum.SouthWest: x -= sz.Width + l.Offset; y += l.Offset; break;
                    case LabelCompassEnum.East:
                    case LabelCompassEnum.Auto:
                    default:
                        if (l.AttachMethod == AttachMethodEnum.Coordinate) { x += l.Offset; }
                        else { x += l.Offset; y -= sz.Height / 2; }
                        break;
                }
                var r = new RectangleF(x, y, sz.Width, sz.Height);
                var backColor = l.Style.BackColor.A != 0 ? l.Style.BackColor : ChartLabels.DefaultLabelStyle.BackColor;
                if (backColor.A != 0) using (var b = new SolidBrush(backColor)) g.FillRectangle(b, r);
                DrawBorder(g, l.Style.Border, r);
                var h = l.Style.HorizontalAlignment == AlignHorzEnum.General ? AlignHorzEnum.Near : l.Style.HorizontalAlignment;
                using (var b = new SolidBrush(l.Style.ForeColor))
                using (var f = Align(h, l.Style.VerticalAlignment))
                    g.DrawString(l.Text, font, b, r, f);
            }
        }

        /// <summary>The pixel point a label is attached to.</summary>
        private PointF AttachPoint(Label l, Rectangle bounds)
        {
            var d = l.AttachMethodData;
            if (l.AttachMethod == AttachMethodEnum.Coordinate)
                return new PointF(bounds.Left + (float)d.X, bounds.Top + (float)d.Y);
            // Data coordinates: map through the axes over the inner area (an approximation of the plot area).
            double x = d.X, y = d.Y;
            if (l.AttachMethod == AttachMethodEnum.DataIndex || l.AttachMethod == AttachMethodEnum.DataIndexY)
            {
                if (d.GroupIndex >= 0 && d.GroupIndex < ChartGroups.Count)
                {
                    var sl = ChartGroups[d.GroupIndex].ChartData.SeriesList;
                    if (d.SeriesIndex >= 0 && d.SeriesIndex < sl.Count)
                    {
                        var pts = sl[d.SeriesIndex].Points().ToList();
                        if (d.PointIndex >= 0 && d.PointIndex < pts.Count) { x = pts[d.PointIndex].Key; y = pts[d.PointIndex].Value; }
                    }
                }
            }
            if (_curX == null || _curY == null) return new PointF(bounds.Left, bounds.Top);
            float px = _curX.Map(x);
            float py = _curY.Map(y);
            return new PointF(px, py);
        }
    }
}
