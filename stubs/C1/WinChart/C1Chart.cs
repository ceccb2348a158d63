// C1.Win.C1Chart.C1Chart: a chart control that draws its series on an X and a Y axis with System.Drawing.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Text;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1Chart
{
    /// <summary>
    /// An XY chart drawn with System.Drawing: the series of both chart groups as lines (or
    /// curves) with symbols, on an X and a Y axis with grid lines, ticks, tick labels and axis
    /// titles, and free labels. <see cref="GetImage(ImageFormat)"/> draws it into a bitmap.
    /// </summary>
    public class C1Chart : Control, ISupportInitialize
    {
        private int _initCount;

        public C1Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            BackColor = Color.White;
        }

        public Area ChartArea { get; } = new Area();
        public ChartGroupsCollection ChartGroups { get; } = new ChartGroupsCollection();
        public ChartLabels ChartLabels { get; } = new ChartLabels();
        /// <summary>
        /// Header and Footer are kept, but Draw never draws them in this stub, unlike C1Chart,
        /// which draws a visible header and footer title.
        /// </summary>
        public Title Header { get; } = new Title();
        public Title Footer { get; } = new Title();

        /// <summary>Kept as set; data comes through the series' PointData.</summary>
        [DefaultValue(null)]
        public object DataSource { get; set; }

        /// <summary>The designer's serialized chart settings: kept as given; settings are made through the object model.</summary>
        [Browsable(false)]
        public string PropBag { get; set; }

        public void BeginInit() { _initCount++; }

        public void EndInit()
        {
            if (_initCount > 0) _initCount--;
            if (_initCount == 0) Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (_initCount == 0) Draw(e.Graphics, ClientRectangle);
        }

        /// <summary>The chart at the control's size, as a bitmap whatever the format asked for.</summary>
        public Image GetImage(ImageFormat format)
        {
            var size = Size.Width > 0 && Size.Height > 0 ? Size : new Size(400, 300);
            var bmp = new Bitmap(size.Width, size.Height, PixelFormat.Format32bppArgb);
            bmp.SetResolution(96, 96);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(BackColor.A == 0 ? Color.White : BackColor);
                Draw(g, new Rectangle(Point.Empty, size));
            }
            return bmp;
        }

        // ---- drawing ------------------------------------------------------------------------

        private sealed class AxisScale
        {
            public double Min, Max;
            public float P0, P1; // pixel positions of Min and Max
            public float Map(double v) => Max == Min ? P0 : (float)(P0 + (v - Min) / (Max - Min) * (P1 - P0));
        }

        private static double NiceStep(double range)
        {
            if (range <= 0 || double.IsNaN(range) || double.IsInfinity(range)) return 1;
            double raw = range / 8;
            double mag = Math.Pow(10, Math.Floor(Math.Log10(raw)));
            double f = raw / mag;
            return (f < 1.5 ? 1 : f < 3 ? 2 : f < 7 ? 5 : 10) * mag;
        }

        /// <summary>The axis range: as set, or the data's range rounded out to a step (numbers only).</summary>
        private static void Range(Axis axis, IEnumerable<double> values, out double min, out double max)
        {
            var vs = values.Where(v => !double.IsNaN(v) && !double.IsInfinity(v)).ToList();
            double dmin = vs.Count > 0 ? vs.Min() : 0, dmax = vs.Count > 0 ? vs.Max() : 1;
            if (dmax <= dmin) dmax = dmin + 1;
            min = axis.AutoMin ? dmin : axis.Min;
            max = axis.AutoMax ? dmax : axis.Max;
            if (axis.AnnoFormat == FormatEnum.NumericGeneral)
            {
                double step = NiceStep(max - min);
                if (axis.AutoMin) min = Math.Floor(min / step) * step;
                if (axis.AutoMax) max = Math.Ceiling(max / step) * step;
            }
            if (max <= min) max = min + 1;
        }

        private static double MajorUnit(Axis a, double min, double max) => !a.AutoMajor && a.UnitMajor > 0 ? a.UnitMajor : NiceStep(max - min);

        private static IEnumerable<double> Ticks(double min, double max, double unit)
        {
            if (unit <= 0 || (max - min) / unit > 500) yield break;
            double eps = unit * 1e-6;
            for (double v = Math.Ceiling((min - eps) / unit) * unit; v <= max + eps; v += unit) yield return Math.Abs(v) < eps ? 0 : v;
        }

        /// <summary>Draws the whole chart into <paramref name="bounds"/>.</summary>
        private void Draw(Graphics g, Rectangle bounds)
        {
            var state = g.Save();
            g.SmoothingMode = SmoothingMode.AntiAlias;
            g.TextRenderingHint = TextRenderingHint.AntiAlias;
            g.SetClip(bounds);
            if (BackColor.A != 0) using (var b = new SolidBrush(BackColor)) g.FillRectangle(b, bounds);
            DrawXY(g, RectangleF.Inflate(bounds, -6, -6));
            DrawLabels(g, bounds);
            g.Restore(state);
        }

        private void DrawXY(Graphics g, RectangleF area)
        {
            var ax = ChartArea.AxisX;
            var ay = ChartArea.AxisY;
            var series = ChartGroups.Groups.SelectMany(gr => gr.ChartData.SeriesList.Items).ToList();
            if (series.Count == 0) return;

            double xmin, xmax, ymin, ymax;
            Range(ax, series.SelectMany(s => s.PointData.Points.Select(p => (double)p.X)), out xmin, out xmax);
            Range(ay, series.SelectMany(s => s.PointData.Points.Select(p => (double)p.Y)), out ymin, out ymax);
            double xu = MajorUnit(ax, xmin, xmax), yu = MajorUnit(ay, ymin, ymax);
            var xTicks = Ticks(xmin, xmax, xu).ToList();
            var yTicks = Ticks(ymin, ymax, yu).ToList();

            var fx = ax.Font ?? Font;
            var fy = ay.Font ?? Font;
            const float tick = 5;
            float xLabH = fx.GetHeight(g) + 2;
            float yLabW = yTicks.Count > 0 ? yTicks.Max(v => g.MeasureString(ay.FormatValue(v), fy).Width) + 2 : 0;
            float xTitleH = !string.IsNullOrEmpty(ax.Text) ? fx.GetHeight(g) + 2 : 0;
            float yTitleW = !string.IsNullOrEmpty(ay.Text) ? fy.GetHeight(g) + 2 : 0;
            float lastLabelHalf = xTicks.Count > 0 ? g.MeasureString(ax.FormatValue(xTicks.Last()), fx).Width / 2 : 0;

            float left = area.Left + yLabW + yTitleW + tick + 2;
            float right = area.Right - lastLabelHalf - 2;
            float top = area.Top + fy.GetHeight(g) / 2;
            float bottom = area.Bottom - (xLabH + xTitleH + tick) - 2;
            if (right - left < 20 || bottom - top < 20) return;
            var plot = RectangleF.FromLTRB(left, top, right, bottom);

            var sx = new AxisScale { Min = xmin, Max = xmax, P0 = ax.Reversed ? plot.Right : plot.Left, P1 = ax.Reversed ? plot.Left : plot.Right };
            var sy = new AxisScale { Min = ymin, Max = ymax, P0 = ay.Reversed ? plot.Top : plot.Bottom, P1 = ay.Reversed ? plot.Bottom : plot.Top };

            DrawGrid(g, ax, xmin, xmax, xu, v => new[] { new PointF(sx.Map(v), plot.Top), new PointF(sx.Map(v), plot.Bottom) });
            DrawGrid(g, ay, ymin, ymax, yu, v => new[] { new PointF(plot.Left, sy.Map(v)), new PointF(plot.Right, sy.Map(v)) });
            bool onTop = ax.OnTop || ay.OnTop;
            Action drawAxes = () =>
            {
                using (var p = new Pen(ax.ForeColor, Math.Max(1, ax.Thickness))) g.DrawLine(p, plot.Left, plot.Bottom, plot.Right, plot.Bottom);
                using (var p = new Pen(ax.ForeColor))
                using (var b = new SolidBrush(ax.ForeColor))
                using (var f = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Near })
                {
                    foreach (var v in xTicks)
                    {
                        float x = sx.Map(v);
                        if (ax.TickMajor == TickMarksEnum.Outside) g.DrawLine(p, x, plot.Bottom, x, plot.Bottom + tick);
                        g.DrawString(ax.FormatValue(v), fx, b, x, plot.Bottom + tick + 1, f);
                    }
                    if (ax.TickMinor == TickMarksEnum.Outside)
                        foreach (var v in Ticks(xmin, xmax, ax.UnitMinor)) g.DrawLine(p, sx.Map(v), plot.Bottom, sx.Map(v), plot.Bottom + tick / 2);
                    f.LineAlignment = StringAlignment.Far;
                    if (xTitleH > 0) g.DrawString(ax.Text, fx, b, (plot.Left + plot.Right) / 2, area.Bottom, f);
                }

                using (var p = new Pen(ay.ForeColor, Math.Max(1, ay.Thickness))) g.DrawLine(p, plot.Left, plot.Top, plot.Left, plot.Bottom);
                using (var p = new Pen(ay.ForeColor))
                using (var b = new SolidBrush(ay.ForeColor))
                using (var f = new StringFormat { Alignment = StringAlignment.Far, LineAlignment = StringAlignment.Center })
                {
                    foreach (var v in yTicks)
                    {
                        float y = sy.Map(v);
                        if (ay.TickMajor == TickMarksEnum.Outside) g.DrawLine(p, plot.Left - tick, y, plot.Left, y);
                        g.DrawString(ay.FormatValue(v), fy, b, plot.Left - tick - 1, y, f);
                    }
                    if (ay.TickMinor == TickMarksEnum.Outside)
                        foreach (var v in Ticks(ymin, ymax, ay.UnitMinor)) g.DrawLine(p, plot.Left - tick / 2, sy.Map(v), plot.Left, sy.Map(v));
                    if (yTitleW > 0)
                    {
                        var st = g.Save();
                        g.TranslateTransform(area.Left + yTitleW / 2, (plot.Top + plot.Bottom) / 2);
                        g.RotateTransform(-90);
                        f.Alignment = StringAlignment.Center;
                        g.DrawString(ay.Text, fy, b, 0, 0, f);
                        g.Restore(st);
                    }
                }
            };
            if (!onTop) drawAxes();

            var clip = g.Clip;
            g.SetClip(RectangleF.Inflate(plot, 1, 1), CombineMode.Intersect);
            foreach (var s in series) DrawSeries(g, s, s.PointData.Points.Select(p => new PointF(sx.Map(p.X), sy.Map(p.Y))).ToArray());
            g.Clip = clip;
            if (onTop) drawAxes();
        }

        private static void DrawGrid(Graphics g, Axis a, double min, double max, double major, Func<double, PointF[]> line)
        {
            if (a.GridMinor.Visible)
                using (var p = new Pen(a.GridMinor.Color))
                    foreach (var v in Ticks(min, max, a.UnitMinor > 0 ? a.UnitMinor : major / 5)) { var l = line(v); g.DrawLine(p, l[0], l[1]); }
            if (a.GridMajor.Visible)
                using (var p = new Pen(a.GridMajor.Color))
                    foreach (var v in Ticks(min, max, major)) { var l = line(v); g.DrawLine(p, l[0], l[1]); }
        }

        private static void DrawSeries(Graphics g, ChartDataSeries s, PointF[] pts)
        {
            if (s.LineStyle.Thickness > 0 && pts.Length > 1)
            {
                using (var p = new Pen(s.LineStyle.Color, Math.Max(1, s.LineStyle.Thickness)) { LineJoin = LineJoin.Round })
                {
                    if (s.FitType == FitTypeEnum.Spline && pts.Length > 2) g.DrawCurve(p, pts, 0.5f);
                    else g.DrawLines(p, pts);
                }
            }
            var st = s.SymbolStyle;
            // Only diamond symbols are drawn in this stub, and every other shape draws nothing,
            // unlike C1Chart, which draws each of its symbol shapes.
            if (st.Shape != SymbolShapeEnum.Diamond || st.Size <= 0) return;
            float h = st.Size / 2f;
            using (var b = new SolidBrush(st.Color))
            using (var p = new Pen(st.Color))
            {
                foreach (var c in pts)
                {
                    var diamond = new[] { new PointF(c.X, c.Y - h), new PointF(c.X + h, c.Y), new PointF(c.X, c.Y + h), new PointF(c.X - h, c.Y) };
                    g.FillPolygon(b, diamond);
                    g.DrawPolygon(p, diamond);
                }
            }
        }

        private void DrawLabels(Graphics g, Rectangle bounds)
        {
            foreach (var l in ChartLabels.LabelsCollection.Items)
            {
                if (!l.Visible || string.IsNullOrEmpty(l.Text)) continue;
                var font = l.Style.Font ?? Font;
                SizeF sz = l.Size.Width > 0 && l.Size.Height > 0 ? (SizeF)l.Size : g.MeasureString(l.Text, font) + new SizeF(4, 2);
                var r = new RectangleF(bounds.Left + (float)l.AttachMethodData.X, bounds.Top + (float)l.AttachMethodData.Y, sz.Width, sz.Height);
                if (l.Style.BackColor.A != 0) using (var b = new SolidBrush(l.Style.BackColor)) g.FillRectangle(b, r);
                if (l.Style.Border.BorderStyle == BorderStyleEnum.Solid) g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width - 1, r.Height - 1);
                using (var b = new SolidBrush(l.Style.ForeColor))
                using (var f = new StringFormat { LineAlignment = StringAlignment.Center })
                {
                    f.Alignment = l.Style.HorizontalAlignment == AlignHorzEnum.Center ? StringAlignment.Center : StringAlignment.Near;
                    g.DrawString(l.Text, font, b, r, f);
                }
            }
        }
    }
}
