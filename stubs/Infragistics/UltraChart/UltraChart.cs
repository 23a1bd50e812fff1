// Stand-in for Infragistics.Win.UltraWinChart.UltraChart and Infragistics.UltraChart.*: keeps the Gantt data and its settings and draws plain bars.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.UltraChart.Shared.Styles
{
    public enum ChartType { ColumnChart, BarChart, GanttChart }
    public enum PaintElementType { None, SolidFill, Gradient }
    public enum AxisLabelLayoutBehaviors { None, Auto }
    public enum TextOrientation { Horizontal, VerticalLeftFacing, VerticalRightFacing, Custom }
    public enum LineDrawStyle { Solid, Dash, Dot }
    public enum AxisIntervalType { Days, Weeks, Months }
    public enum AxisTickStyle { Percentage, DataInterval, Smart }
    public enum ColorModels { CustomLinear, CustomRandom }
    public enum LineCapStyle { NoAnchor, ArrowAnchor }
    public enum TooltipDisplay { Never, MouseMove, MouseClick }
}

namespace Infragistics.UltraChart.Resources.Appearance
{
    using Infragistics.UltraChart.Shared.Styles;

    public class PaintElement { public Color Fill { get; set; } public PaintElementType ElementType { get; set; } }
    public class GradientEffect { }
    public class EffectsCollection : List<object> { }
    public class EffectsAppearance { public EffectsCollection Effects { get; } = new EffectsCollection(); }
    public class LineStyle { public LineCapStyle EndStyle { get; set; } }
    public class LabelStyle { public Font Font { get; set; } public bool FontSizeBestFit { get; set; } = true; }
    public class GanttChartAppearance
    {
        public PaintElement CompletePercentagesPE { get; set; }
        public PaintElement EmptyPercentagesPE { get; set; }
        public LineStyle LinkLineStyle { get; } = new LineStyle();
        public LabelStyle OwnersLabelStyle { get; } = new LabelStyle();
        public bool ShowOwners { get; set; }
    }
    public class LabelLayout { public AxisLabelLayoutBehaviors Behavior { get; set; } }
    public class AxisLabelsBase
    {
        public Font Font { get; set; }
        public Color FontColor { get; set; }
        public StringAlignment HorizontalAlign { get; set; }
        public StringAlignment VerticalAlign { get; set; }
        public TextOrientation Orientation { get; set; }
        public LabelLayout Layout { get; } = new LabelLayout();
        public bool Visible { get; set; } = true;
    }
    public class AxisSeriesLabelAppearance : AxisLabelsBase { public string FormatString { get; set; } }
    public class AxisLabelAppearance : AxisLabelsBase
    {
        public string ItemFormatString { get; set; }
        public AxisSeriesLabelAppearance SeriesLabels { get; } = new AxisSeriesLabelAppearance();
    }
    public class GridlinesAppearance { public byte AlphaLevel { get; set; } public Color Color { get; set; } public LineDrawStyle DrawStyle { get; set; } public bool Visible { get; set; } }
    public class AxisMarginValue { public double Value { get; set; } }
    public class AxisMargin { public AxisMarginValue Near { get; } = new AxisMarginValue(); public AxisMarginValue Far { get; } = new AxisMarginValue(); }
    public class AxisAppearance
    {
        public int Extent { get; set; }
        public AxisLabelAppearance Labels { get; } = new AxisLabelAppearance();
        public int LineThickness { get; set; }
        public GridlinesAppearance MajorGridLines { get; } = new GridlinesAppearance();
        public GridlinesAppearance MinorGridLines { get; } = new GridlinesAppearance();
        public AxisMargin Margin { get; } = new AxisMargin();
        public double RangeMin { get; set; }
        public double TickmarkInterval { get; set; }
        public AxisIntervalType TickmarkIntervalType { get; set; }
        public AxisTickStyle TickmarkStyle { get; set; }
        public bool Visible { get; set; } = true;
    }
    public class AxisAppearances
    {
        public AxisAppearance X { get; } = new AxisAppearance(); public AxisAppearance Y { get; } = new AxisAppearance(); public AxisAppearance Z { get; } = new AxisAppearance();
        public AxisAppearance X2 { get; } = new AxisAppearance(); public AxisAppearance Y2 { get; } = new AxisAppearance(); public AxisAppearance Z2 { get; } = new AxisAppearance();
        public Color BackColor { get; set; }
        public PaintElement PE { get; set; }
    }
    public class ColorAppearance { public byte AlphaLevel { get; set; } public ColorModels ModelStyle { get; set; } }
    public class DataAppearance { public bool UseRowLabelsColumn { get; set; } public bool ZeroAligned { get; set; } }
    public class TooltipsAppearance { public TooltipDisplay Display { get; set; } public Color HighlightFillColor { get; set; } public Color HighlightOutlineColor { get; set; } }
}

namespace Infragistics.UltraChart.Data
{
    public class GanttTimeEntry
    {
        internal GanttTimeEntry(DateTime s, DateTime e) { StartTime = s; EndTime = e; }
        public DateTime StartTime { get; }
        public DateTime EndTime { get; }
        public object ID { get; set; }
        public string Owner { get; set; }
    }
    public class GanttTimeEntriesCollection : List<GanttTimeEntry>
    {
        public int Add(DateTime start, DateTime end) { Add(new GanttTimeEntry(start, end)); return Count - 1; }
    }
    public class GanttItem { internal GanttItem(string key) { Key = key; } public string Key { get; } public GanttTimeEntriesCollection Times { get; } = new GanttTimeEntriesCollection(); }
    public class GanttItemsCollection : List<GanttItem> { public GanttItem Add(string key) { var i = new GanttItem(key); Add(i); return i; } }
    public class GanttSeries { internal GanttSeries(string key) { Key = key; } public string Key { get; } public GanttItemsCollection Items { get; } = new GanttItemsCollection(); }
    public class GanttSeriesCollection : List<GanttSeries> { public GanttSeries Add(string key) { var s = new GanttSeries(key); Add(s); return s; } }
    public class GanttDataSource { public GanttSeriesCollection Series { get; } = new GanttSeriesCollection(); }
}

namespace Infragistics.UltraChart.Shared.Events
{
    using Infragistics.UltraChart.Resources.Appearance;
    public class ChartDataInvalidEventArgs : EventArgs
    {
        public ChartDataInvalidEventArgs(string text) { Text = text; }
        public string Text { get; set; }
        public LabelStyle LabelStyle { get; } = new LabelStyle();
    }
    public delegate void ChartDataInvalidEventHandler(object sender, ChartDataInvalidEventArgs e);
}

namespace Infragistics.Win.UltraWinChart
{
    using Infragistics.UltraChart.Data;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.UltraChart.Shared.Events;
    using Infragistics.UltraChart.Shared.Styles;

    public class UltraChart : Control, ISupportInitialize
    {
        object data;
        public UltraChart() { DoubleBuffered = true; ResizeRedraw = true; BackColor = Color.White; PrintDocument = new PrintDocument(); PrintDocument.PrintPage += (s, e) => Draw(e.Graphics, e.MarginBounds); }
        public ChartType ChartType { get; set; }
        public AxisAppearances Axis { get; } = new AxisAppearances();
        public ColorAppearance ColorModel { get; } = new ColorAppearance();
        public DataAppearance Data { get; } = new DataAppearance();
        public EffectsAppearance Effects { get; } = new EffectsAppearance();
        public TooltipsAppearance Tooltips { get; } = new TooltipsAppearance();
        public GanttChartAppearance GanttChart { get; set; } = new GanttChartAppearance();
        public string EmptyChartText { get; set; } = "";
        public PrintDocument PrintDocument { get; }
        public event ChartDataInvalidEventHandler InvalidDataReceived;
        public object DataSource { get => data; set { data = value; Invalidate(); } }
        public void PrintChart() => PrintDocument.Print();

        /// <summary>
        /// Only a GanttDataSource gives data here, and items without times are dropped, so any
        /// other DataSource, such as a DataTable that Infragistics would chart, draws as empty.
        /// </summary>
        List<GanttItem> Items() => (data as GanttDataSource)?.Series.SelectMany(s => s.Items).Where(i => i.Times.Count > 0).ToList() ?? new List<GanttItem>();

        /// <summary>
        /// Whatever ChartType is set, this draws one row of plain bars per item on a single time
        /// scale with no axes. Of the settings it reads only Axis.Y.Extent, the complete-percentage
        /// fill, ShowOwners and the owners' font, while Infragistics also draws axes, gridlines,
        /// percent-complete shading and tooltips from them.
        /// </summary>
        void Draw(Graphics g, Rectangle r)
        {
            var items = Items();
            if (items.Count == 0)
            {
                var e = new ChartDataInvalidEventArgs(EmptyChartText);
                InvalidDataReceived?.Invoke(this, e);
                TextRenderer.DrawText(g, e.Text, Font, r, Color.DimGray, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak);
                return;
            }
            var times = items.SelectMany(i => i.Times).ToList();
            DateTime min = times.Min(t => t.StartTime), max = times.Max(t => t.EndTime);
            double span = Math.Max(1, (max - min).TotalMinutes);
            int left = r.X + Math.Max(40, Axis.Y.Extent * 3), width = r.Right - left - 10;
            float h = Math.Min(30, (r.Height - 20) / (float)items.Count);
            var fill = GanttChart.CompletePercentagesPE?.Fill ?? Color.SteelBlue;
            using (var brush = new SolidBrush(fill.IsEmpty ? Color.SteelBlue : fill))
                for (int i = 0; i < items.Count; i++)
                {
                    float y = r.Y + 10 + i * h;
                    g.DrawString(items[i].Key, Font, Brushes.DimGray, r.X + 2, y + 2);
                    foreach (var t in items[i].Times)
                    {
                        float x0 = left + (float)((t.StartTime - min).TotalMinutes / span * width), x1 = left + (float)((t.EndTime - min).TotalMinutes / span * width);
                        var bar = new RectangleF(x0, y + 2, Math.Max(2, x1 - x0), h - 4);
                        g.FillRectangle(brush, bar); g.DrawRectangle(Pens.DimGray, bar.X, bar.Y, bar.Width, bar.Height);
                        if (GanttChart.ShowOwners && t.Owner != null) g.DrawString(t.Owner, GanttChart.OwnersLabelStyle.Font ?? Font, Brushes.Black, bar);
                    }
                }
        }
        protected override void OnPaint(PaintEventArgs e) { base.OnPaint(e); Draw(e.Graphics, ClientRectangle); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
