// C1.Win.C1Chart object model: axes, chart groups with their data series, and labels.
using System;
using System.Collections.Generic;
using System.Drawing;

namespace C1.Win.C1Chart
{
    /// <summary>The chart drawn: an XY plot (lines through the points).</summary>
    public enum Chart2DTypeEnum { XYPlot }
    public enum FillTypeEnum { Solid }
    /// <summary>Straight lines or a smooth curve through a series' points.</summary>
    public enum FitTypeEnum { Line, Spline }
    public enum SymbolShapeEnum { None, Diamond }
    public enum LinePatternEnum { Solid }
    public enum TickMarksEnum { None, Outside }
    public enum TickLabelsEnum { NextToAxis }
    /// <summary>The side of the plot an axis is on: the X axis is drawn below it.</summary>
    public enum CompassEnum { South }
    /// <summary>How tick labels show values: plain numbers, or OLE dates in AnnoFormatString.</summary>
    public enum FormatEnum { NumericGeneral, DateManual }
    public enum BorderStyleEnum { None, Solid }
    public enum AlignHorzEnum { Near, Center }

    public class ChartBorder
    {
        /// <summary>Solid draws a 1 pixel black frame.</summary>
        public BorderStyleEnum BorderStyle { get; set; }
    }

    public class ChartStyle
    {
        public Color BackColor { get; set; } = Color.Transparent;
        public Color ForeColor { get; set; } = Color.Black;
        /// <summary>Unset, the chart's Font is used.</summary>
        public Font Font { get; set; }
        public ChartBorder Border { get; } = new ChartBorder();
        public AlignHorzEnum HorizontalAlignment { get; set; }
    }

    /// <summary>Grid lines at the axis' major (or minor) unit.</summary>
    public class ChartGridStyle
    {
        public bool AutoSpace { get; set; } = true;
        public Color Color { get; set; } = Color.LightGray;
        public LinePatternEnum Pattern { get; set; }
        public bool Visible { get; set; }
    }

    /// <summary>
    /// An axis. With AutoMin/AutoMax the range covers the data (rounded to a step); with
    /// AutoMajor the major unit is a round step. A minor unit of 0 gives no minor ticks.
    /// </summary>
    public class Axis
    {
        public string Text { get; set; } = "";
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
        public TickMarksEnum TickMinor { get; set; }
        public TickLabelsEnum TickLabels { get; set; }
        public CompassEnum Compass { get; set; }
        /// <summary>Axes drawn over the series rather than under them.</summary>
        public bool OnTop { get; set; }
        public bool Reversed { get; set; }
        public int Thickness { get; set; } = 1;
        public FormatEnum AnnoFormat { get; set; }
        public string AnnoFormatString { get; set; } = "";
        public ChartGridStyle GridMajor { get; } = new ChartGridStyle();
        public ChartGridStyle GridMinor { get; } = new ChartGridStyle();

        /// <summary>The text shown at a value on this axis.</summary>
        internal string FormatValue(double v)
        {
            if (AnnoFormat == FormatEnum.NumericGeneral) return Math.Round(v, 10).ToString("G");
            try
            {
                return DateTime.FromOADate(v).ToString(string.IsNullOrEmpty(AnnoFormatString) ? "g" : AnnoFormatString);
            }
            catch (ArgumentException)
            {
                return v.ToString("G");
            }
        }
    }

    public class Area
    {
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
    }

    /// <summary>The chart's header or footer. It has no text here, so nothing is drawn for it; Visible is kept as set.</summary>
    public class Title
    {
        public bool Visible { get; set; } = true;
    }

    public class LineStyle
    {
        public Color Color { get; set; } = Color.Black;
        public LinePatternEnum Pattern { get; set; }
        public int Thickness { get; set; } = 1;
    }

    public class FillStyle
    {
        public FillTypeEnum FillType { get; set; }
    }

    public class ChartSymbolStyle
    {
        public SymbolShapeEnum Shape { get; set; }
        public int Size { get; set; } = 5;
        public Color Color { get; set; } = Color.Black;
    }

    /// <summary>The points of a series.</summary>
    public class ChartDataArray
    {
        internal PointF[] Points = new PointF[0];

        /// <summary>Replaces the points with those of a PointF() array.</summary>
        public void CopyDataIn(object data) => Points = (PointF[])((PointF[])data).Clone();
    }

    public class ChartDataSeries
    {
        /// <summary>The series' name (there is no legend to show it).</summary>
        public string Label { get; set; } = "";
        public bool LegendEntry { get; set; } = true;
        public FillStyle FillStyle { get; } = new FillStyle();
        public LineStyle LineStyle { get; } = new LineStyle();
        public ChartSymbolStyle SymbolStyle { get; } = new ChartSymbolStyle();
        public FitTypeEnum FitType { get; set; }
        public ChartDataArray PointData { get; } = new ChartDataArray();
    }

    public class ChartDataSeriesCollection
    {
        internal readonly List<ChartDataSeries> Items = new List<ChartDataSeries>();

        public ChartDataSeries AddNewSeries()
        {
            var s = new ChartDataSeries();
            Items.Add(s);
            return s;
        }

        public void RemoveAll() => Items.Clear();
    }

    public class ChartData
    {
        public ChartDataSeriesCollection SeriesList { get; } = new ChartDataSeriesCollection();
    }

    /// <summary>A chart type and its series. The series of both groups are drawn on AxisX and AxisY.</summary>
    public class ChartGroup
    {
        public Chart2DTypeEnum ChartType { get; set; }
        public ChartData ChartData { get; } = new ChartData();
    }

    public class ChartGroupsCollection
    {
        internal readonly ChartGroup[] Groups = { new ChartGroup(), new ChartGroup() };
        public ChartGroup this[int index] => Groups[index];
    }

    /// <summary>Where a label is: pixels from the chart's top-left corner.</summary>
    public class AttachMethodData
    {
        public double X { get; set; }
        public double Y { get; set; }
    }

    /// <summary>A text box on the chart, its top-left corner at AttachMethodData.</summary>
    public class Label
    {
        public string Text { get; set; } = "";
        public bool Visible { get; set; }
        public ChartStyle Style { get; } = new ChartStyle();
        /// <summary>Box size in pixels; empty sizes the box to its text.</summary>
        public Size Size { get; set; }
        public AttachMethodData AttachMethodData { get; } = new AttachMethodData();
    }

    public class LabelsCollection
    {
        internal readonly List<Label> Items = new List<Label>();

        public Label AddNewLabel()
        {
            var l = new Label();
            Items.Add(l);
            return l;
        }

        public void Clear() => Items.Clear();
    }

    public class ChartLabels
    {
        public LabelsCollection LabelsCollection { get; } = new LabelsCollection();
    }
}
