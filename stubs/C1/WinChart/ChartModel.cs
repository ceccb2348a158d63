using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace C1.Win.C1Chart
{
    public enum Chart2DTypeEnum { XYPlot, Pie, Bar, Area, Polar, Radar, Bubble, HiLo, HiLoOpenClose, Candle, Gantt, Step, Histogram }
    public enum FillTypeEnum { Solid, Gradient, Hatch, Texture, Image }
    public enum FitTypeEnum { Line, Spline, Beziers }
    public enum SymbolShapeEnum { None, Dot, Box, Tri, Diamond, Star, VerticalLine, HorizontalLine, Cross, Circle, Square, InvertedTri, DiagCross, OpenTri, OpenDiamond, OpenInvertedTri }
    public enum LinePatternEnum { Solid, Dash, Dot, DashDot, DashDotDot, None }
    public enum TickMarksEnum { None, Cross, Inside, Outside }
    public enum TickLabelsEnum { None, High, Low, NextToAxis }
    public enum CompassEnum { North, South, East, West, Radial, Orthogonal }
    public enum FormatEnum { NumericGeneral, NumericCurrency, NumericScientific, NumericPercentage, NumericManual, DateGeneral, DateLong, DateShort, DateLongTime, DateShortTime, DateManual }
    public enum BorderStyleEnum { None, Solid, Dashed, Dotted, DashDot, DashDotDot, Double, Groove, Ridge, Inset, Outset, Opaque }
    public enum AlignHorzEnum { General, Near, Center, Far }
    public enum AlignVertEnum { Top, Center, Bottom }
    public enum AttachMethodEnum { Coordinate, DataCoordinate, DataIndex, DataIndexY }
    public enum LabelCompassEnum { North, South, East, West, NorthEast, NorthWest, SouthEast, SouthWest, Auto }

    public class ChartBorder
    {
        public BorderStyleEnum BorderStyle { get; set; } = BorderStyleEnum.None;
        public Color Color { get; set; } = Color.Black;
        public int Thickness { get; set; } = 1;
    }

    public class ChartStyle
    {
        public Color BackColor { get; set; } = Color.Transparent;
        public Color ForeColor { get; set; } = Color.Black;
        public Font Font { get; set; }
        public ChartBorder Border { get; } = new ChartBorder();
        public AlignHorzEnum HorizontalAlignment { get; set; } = AlignHorzEnum.General;
        public AlignVertEnum VerticalAlignment { get; set; } = AlignVertEnum.Center;
    }

    public class ChartGridStyle
    {
        public bool AutoSpace { get; set; } = true;
        public Color Color { get; set; } = Color.LightGray;
        public LinePatternEnum Pattern { get; set; } = LinePatternEnum.Dash;
        public bool Visible { get; set; }
        /// <summary>Grid spacing when AutoSpace is off; 0 uses the axis unit.</summary>
        public double Spacing { get; set; }
        public int Thickness { get; set; } = 1;
    }

    public class Axis
    {
        internal Axis(string name, CompassEnum compass) { Name = name; Compass = compass; }

        public string Name { get; }
        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
        public Color ForeColor { get; set; } = Color.Black;
        public Font Font { get; set; }
        public double Min { get; set; }
        public double Max { get; set; } = 1;
        public bool AutoMin { get; set; } = true;
        public bool AutoMax { get; set; } = true;
        public bool AutoMajor { get; set; } = true;
        public bool AutoMinor { get; set; } = true;
        public double UnitMajor { get; set; }
        public double UnitMinor { get; set; }
        public TickMarksEnum TickMajor { get; set; } = TickMarksEnum.Outside;
        public TickMarksEnum TickMinor { get; set; } = TickMarksEnum.None;
        public TickLabelsEnum TickLabels { get; set; } = TickLabelsEnum.NextToAxis;
        public CompassEnum Compass { get; set; }
        public bool OnTop { get; set; }
        public bool Reversed { get; set; }
        public int Thickness { get; set; } = 1;
        public FormatEnum AnnoFormat { get; set; } = FormatEnum.NumericGeneral;
        public string AnnoFormatString { get; set; } = "";
        public ChartGridStyle GridMajor { get; } = new ChartGridStyle();
        public ChartGridStyle GridMinor { get; } = new ChartGridStyle();

        /// <summary>The text shown at a value on this axis.</summary>
        public string FormatValue(double v)
        {
            try
            {
                switch (AnnoFormat)
                {
                    case FormatEnum.NumericCurrency: return v.ToString("C");
                    case FormatEnum.NumericScientific: return v.ToString("E2");
                    case FormatEnum.NumericPercentage: return v.ToString("P0");
                    case FormatEnum.NumericManual: return v.ToString(string.IsNullOrEmpty(AnnoFormatString) ? "G" : AnnoFormatString).Trim();
                    case FormatEnum.DateGeneral: return DateTime.FromOADate(v).ToString("g");
                    case FormatEnum.DateLong: return DateTime.FromOADate(v).ToString("D");
                    case FormatEnum.DateShort: return DateTime.FromOADate(v).ToString("d");
                    case FormatEnum.DateLongTime: return DateTime.FromOADate(v).ToString("T");
                    case FormatEnum.DateShortTime: return DateTime.FromOADate(v).ToString("t");
                    case FormatEnum.DateManual: return DateTime.FromOADate(v).ToString(string.IsNullOrEmpty(AnnoFormatString) ? "g" : AnnoFormatString);
                    default: return Math.Round(v, 10).ToString("G");
                }
            }
            catch (ArgumentException)
            {
                return v.ToString("G");
            }
        }
    }

    public class PlotArea
    {
        public Color BackColor { get; set; } = Color.Transparent;
        public Color BoundaryColor { get; set; } = Color.Black;
    }

    public class Area
    {
        internal Area()
        {
            AxisX = new Axis("AxisX", CompassEnum.South);
            AxisY = new Axis("AxisY", CompassEnum.West);
            AxisY2 = new Axis("AxisY2", CompassEnum.East);
        }

        public Axis AxisX { get; }
        public Axis AxisY { get; }
        public Axis AxisY2 { get; }
        public ChartStyle Style { get; } = new ChartStyle();
        public PlotArea PlotArea { get; } = new PlotArea();
        /// <summary>Swaps the X and Y directions (horizontal bars).</summary>
        public bool Inverted { get; set; }
    }

    public class Title
    {
        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
        public ChartStyle Style { get; } = new ChartStyle();
    }

    public class Legend
    {
        public string Text { get; set; } = "";
        public bool Visible { get; set; }
        public ChartStyle Style { get; } = new ChartStyle();
        public CompassEnum Compass { get; set; } = CompassEnum.East;
    }

    public class LineStyle
    {
        public Color Color { get; set; } = Color.Black;
        public LinePatternEnum Pattern { get; set; } = LinePatternEnum.Solid;
        public int Thickness { get; set; } = 1;
    }

    public class FillStyle
    {
        public FillTypeEnum FillType { get; set; } = FillTypeEnum.Solid;
        public Color Color1 { get; set; } = Color.Empty;
        public Color Color2 { get; set; } = Color.White;
    }

    public class ChartSymbolStyle
    {
        public SymbolShapeEnum Shape { get; set; } = SymbolShapeEnum.Box;
        public int Size { get; set; } = 5;
        public Color Color { get; set; } = Color.Black;
        public Color OutlineColor { get; set; } = Color.Empty;
    }

    public enum ChartDataArrayKind { X, Y, Point }

    /// <summary>The X or Y values of a series, or its points (X and Y together).</summary>
    public class ChartDataArray : IEnumerable
    {
        private readonly ChartDataSeries _series;
        private readonly ChartDataArrayKind _kind;

        internal ChartDataArray(ChartDataSeries series, ChartDataArrayKind kind)
        {
            _series = series;
            _kind = kind;
        }

        public int Length => _kind == ChartDataArrayKind.X ? _series._x.Count : _kind == ChartDataArrayKind.Y ? _series._y.Count : Math.Min(_series._x.Count, _series._y.Count);

        public object this[int index]
        {
            get
            {
                switch (_kind)
                {
                    case ChartDataArrayKind.X: return _series._x[index];
                    case ChartDataArrayKind.Y: return _series._y[index];
                    default: return new PointF((float)_series._x[index], (float)_series._y[index]);
                }
            }
            set
            {
                switch (_kind)
                {
                    case ChartDataArrayKind.X: Set(_series._x, index, ToDouble(value)); break;
                    case ChartDataArrayKind.Y: Set(_series._y, index, ToDouble(value)); break;
                    default:
                        var p = (PointF)value;
                        Set(_series._x, index, p.X);
                        Set(_series._y, index, p.Y);
                        break;
                }
            }
        }

        private static void Set(List<double> list, int index, double v)
        {
            while (list.Count <= index) list.Add(0);
            list[index] = v;
        }

        internal static double ToDouble(object o)
        {
            if (o == null || o is DBNull) return double.NaN;
            if (o is DateTime) return ((DateTime)o).ToOADate();
            if (o is TimeSpan) return ((TimeSpan)o).TotalDays;
            return Convert.ToDouble(o, System.Globalization.CultureInfo.InvariantCulture);
        }

        /// <summary>Replaces the values with those of an array (PointF[] for points; numbers or dates otherwise).</summary>
        public void CopyDataIn(object data)
        {
            if (data == null) throw new ArgumentNullException(nameof(data));
            if (_kind == ChartDataArrayKind.Point)
            {
                _series._x.Clear();
                _series._y.Clear();
                if (data is PointF[])
                {
                    foreach (var p in (PointF[])data) { _series._x.Add(p.X); _series._y.Add(p.Y); }
                    return;
                }
                if (data is Point[])
                {
                    foreach (var p in (Point[])data) { _series._x.Add(p.X); _series._y.Add(p.Y); }
                    return;
                }
                throw new ArgumentException("Point data must be a PointF() or Point() array.", nameof(data));
            }
            var list = _kind == ChartDataArrayKind.X ? _series._x : _series._y;
            list.Clear();
            foreach (var o in (IEnumerable)data) list.Add(ToDouble(o));
        }

        /// <summary>The values as an array (PointF[] for points, double[] otherwise).</summary>
        public object CopyDataOut()
        {
            if (_kind == ChartDataArrayKind.Point)
                return Enumerable.Range(0, Length).Select(i => new PointF((float)_series._x[i], (float)_series._y[i])).ToArray();
            return (_kind == ChartDataArrayKind.X ? _series._x : _series._y).ToArray();
        }

        public void Clear()
        {
            if (_kind != ChartDataArrayKind.Y) _series._x.Clear();
            if (_kind != ChartDataArrayKind.X) _series._y.Clear();
        }

        public IEnumerator GetEnumerator()
        {
            for (int i = 0; i < Length; i++) yield return this[i];
        }
    }

    public class ChartDataSeries
    {
        internal readonly List<double> _x = new List<double>();
        internal readonly List<double> _y = new List<double>();

        internal ChartDataSeries()
        {
            X = new ChartDataArray(this, ChartDataArrayKind.X);
            Y = new ChartDataArray(this, ChartDataArrayKind.Y);
            PointData = new ChartDataArray(this, ChartDataArrayKind.Point);
        }

        public string Label { get; set; } = "";
        public bool LegendEntry { get; set; } = true;
        public bool Visible { get; set; } = true;
        public FillStyle FillStyle { get; } = new FillStyle();
        public LineStyle LineStyle { get; } = new LineStyle();
        public ChartSymbolStyle SymbolStyle { get; } = new ChartSymbolStyle();
        public FitTypeEnum FitType { get; set; } = FitTypeEnum.Line;
        public ChartDataArray X { get; }
        public ChartDataArray Y { get; }
        public ChartDataArray PointData { get; }
        public int Length => Math.Min(_x.Count, _y.Count) > 0 ? Math.Min(_x.Count, _y.Count) : _y.Count;

        /// <summary>The points to plot; without X values the index is used.</summary>
        internal IEnumerable<KeyValuePair<double, double>> Points()
        {
            bool hasX = _x.Count > 0;
            int n = hasX ? Math.Min(_x.Count, _y.Count) : _y.Count;
            for (int i = 0; i < n; i++)
            {
                double x = hasX ? _x[i] : i;
                double y = _y[i];
                if (double.IsNaN(x) || double.IsNaN(y)) continue;
                yield return new KeyValuePair<double, double>(x, y);
            }
        }
    }

    public class ChartDataSeriesCollection : IEnumerable<ChartDataSeries>
    {
        private readonly List<ChartDataSeries> _items = new List<ChartDataSeries>();
        private readonly int _groupIndex;
        internal ChartDataSeriesCollection(int groupIndex) { _groupIndex = groupIndex; }

        public int Count => _items.Count;
        public ChartDataSeries this[int index] => _items[index];

        public ChartDataSeries AddNewSeries()
        {
            var s = new ChartDataSeries();
            // Distinct default colours per series.
            Color[] palette = { Color.DarkBlue, Color.DarkRed, Color.DarkGreen, Color.DarkOrange, Color.Purple, Color.Teal, Color.Brown, Color.DarkGoldenrod };
            var c = palette[(_items.Count + _groupIndex * 3) % palette.Length];
            s.LineStyle.Color = c;
            s.SymbolStyle.Color = c;
            _items.Add(s);
            return s;
        }

        public void Add(ChartDataSeries s) => _items.Add(s);
        public bool Remove(ChartDataSeries s) => _items.Remove(s);
        public void RemoveAt(int index) => _items.RemoveAt(index);
        public void RemoveAll() => _items.Clear();
        public void Clear() => _items.Clear();

        public IEnumerator<ChartDataSeries> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public class ChartData
    {
        internal ChartData(int groupIndex) { SeriesList = new ChartDataSeriesCollection(groupIndex); }
        public ChartDataSeriesCollection SeriesList { get; }
    }

    /// <summary>A chart group: a chart type and its series. Group 0 uses AxisY, group 1 AxisY2.</summary>
    public class ChartGroup
    {
        internal ChartGroup(int index)
        {
            Index = index;
            ChartData = new ChartData(index);
            Name = "Group" + index;
        }

        public int Index { get; }
        public string Name { get; set; }
        public Chart2DTypeEnum ChartType { get; set; } = Chart2DTypeEnum.XYPlot;
        public ChartData ChartData { get; }
        public bool Visible { get; set; } = true;
    }

    public class ChartGroupsCollection : IEnumerable<ChartGroup>
    {
        private readonly ChartGroup[] _groups = { new ChartGroup(0), new ChartGroup(1) };
        public ChartGroup this[int index] => _groups[index];
        public ChartGroup Group0 => _groups[0];
        public ChartGroup Group1 => _groups[1];
        public int Count => _groups.Length;
        public IEnumerator<ChartGroup> GetEnumerator() => ((IEnumerable<ChartGroup>)_groups).GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _groups.GetEnumerator();
    }

    public class AttachMethodData
    {
        public double X { get; set; }
        public double Y { get; set; }
        public int GroupIndex { get; set; }
        public int SeriesIndex { get; set; }
        public int PointIndex { get; set; }
    }

    /// <summary>A text box on the chart, at pixel coordinates, at data coordinates, or at a data point.</summary>
    public class Label
    {
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public bool Visible { get; set; }
        public ChartStyle Style { get; } = new ChartStyle();
        /// <summary>Box size in pixels; empty sizes the box to its text.</summary>
        public Size Size { get; set; }
        public AttachMethodEnum AttachMethod { get; set; } = AttachMethodEnum.Coordinate;
        public AttachMethodData AttachMethodData { get; } = new AttachMethodData();
        /// <summary>Where the box lies from its attach point.</summary>
        public LabelCompassEnum Compass { get; set; } = LabelCompassEnum.East;
        public int Offset { get; set; }
    }

    public class LabelsCollection : IEnumerable<Label>
    {
        private readonly List<Label> _items = new List<Label>();
        public int Count => _items.Count;
        public Label this[int index] => _items[index];
        public Label this[string name] => _items.FirstOrDefault(l => l.Name == name);

        public Label AddNewLabel()
        {
            var l = new Label { Name = "Label" + (_items.Count + 1) };
            _items.Add(l);
            return l;
        }

        public void Add(Label l) => _items.Add(l);
        public bool Remove(Label l) => _items.Remove(l);
        public void RemoveAt(int index) => _items.RemoveAt(index);
        public void Clear() => _items.Clear();

        public IEnumerator<Label> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public class ChartLabels
    {
        public LabelsCollection LabelsCollection { get; } = new LabelsCollection();
        public ChartStyle DefaultLabelStyle { get; } = new ChartStyle();
    }
}
