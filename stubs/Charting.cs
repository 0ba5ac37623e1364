// Stand-in for the chart control of System.Windows.Forms.DataVisualization, whose Mono build throws
// NotImplementedException (Chart.BeginInit, ChartAreas.Add, Points.Clear ...). PIDSample (009)
// compiles it in place of that assembly. Written from 009's own files, it has only the types and
// members they use: it draws each series as a line within the axis ranges, the grids, the cursor
// lines and the titles, and a click moves the cursors to the clicked value, snapped to their
// Interval. Appearance settings that it does not draw are kept and otherwise ignored.
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum AntiAliasingStyles { None, Text, Graphics, All }
    public enum ChartDashStyle { NotSet, Dash, DashDot, DashDotDot, Dot, Solid }
    public enum ChartImageAlignmentStyle { TopLeft, Top, TopRight, Right, BottomRight, Bottom, BottomLeft, Left, Center }
    public enum IntervalAutoMode { FixedCount, VariableCount }
    public enum SeriesChartType { Point, FastPoint, Line, FastLine }
    public enum TextOrientation { Auto, Horizontal, Rotated90, Rotated270, Stacked }
    public enum TickMarkStyle { None, OutsideArea, InsideArea, AcrossAxis }

    /// <summary>A position in percent of the chart's size.</summary>
    public class ElementPosition
    {
        public bool Auto { get; set; } = true;
        public float X { get; set; }
        public float Y { get; set; }
        public float Width { get; set; }
        public float Height { get; set; }

        internal RectangleF ToRectangle(RectangleF within, RectangleF whenAuto) =>
            Auto ? whenAuto : new RectangleF(within.X + within.Width * X / 100, within.Y + within.Height * Y / 100, within.Width * Width / 100, within.Height * Height / 100);
    }

    public class Grid
    {
        public bool Enabled { get; set; } = true;
        public double Interval { get; set; }
        public Color LineColor { get; set; } = Color.Black;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
    }

    public class TickMark
    {
        public bool Enabled { get; set; } = true;
        public TickMarkStyle TickMarkStyle { get; set; } = TickMarkStyle.OutsideArea;
    }

    public class LabelStyle
    {
        public Font Font { get; set; } = Control.DefaultFont;
        public Color ForeColor { get; set; } = Color.Black;
        public string Format { get; set; } = "";
    }

    public class AxisScaleBreakStyle
    {
        public double Spacing { get; set; }
    }

    public class AxisScaleView
    {
        public double MinSize { get; set; }
    }

    public class Axis
    {
        public double Minimum { get; set; } = double.NaN;
        public double Maximum { get; set; } = double.NaN;
        public double Interval { get; set; }
        public IntervalAutoMode IntervalAutoMode { get; set; }
        public bool IsLabelAutoFit { get; set; } = true;
        public int LabelAutoFitMaxFontSize { get; set; } = 10;
        public int LabelAutoFitMinFontSize { get; set; } = 6;
        public LabelStyle LabelStyle { get; } = new LabelStyle();
        public Color LineColor { get; set; } = Color.Black;
        public Grid MajorGrid { get; } = new Grid();
        public Grid MinorGrid { get; } = new Grid { Enabled = false };
        public TickMark MajorTickMark { get; } = new TickMark();
        public TickMark MinorTickMark { get; } = new TickMark { Enabled = false };
        public AxisScaleBreakStyle ScaleBreakStyle { get; } = new AxisScaleBreakStyle();
        public AxisScaleView ScaleView { get; } = new AxisScaleView();
        public TextOrientation TextOrientation { get; set; }
        public string Title { get; set; } = "";
        public Font TitleFont { get; set; } = Control.DefaultFont;
        public Color TitleForeColor { get; set; } = Color.Black;

        internal bool HasRange => !double.IsNaN(Minimum) && !double.IsNaN(Maximum) && Maximum > Minimum;
    }

    public class Cursor
    {
        public bool AutoScroll { get; set; } = true;
        public double Interval { get; set; } = 1;
        public bool IsUserEnabled { get; set; }
        public Color LineColor { get; set; } = Color.Red;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public double Position { get; set; } = double.NaN;

        /// <summary>Moves to a value rounded to the nearest Interval.</summary>
        internal void MoveTo(double value) =>
            Position = Interval > 0 ? Math.Round(Math.Round(value / Interval, MidpointRounding.AwayFromZero) * Interval, 10) : value;
    }

    public class ChartArea
    {
        public string Name { get; set; } = "";
        public Color BackColor { get; set; } = Color.Transparent;
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
        public Cursor CursorX { get; } = new Cursor();
        public Cursor CursorY { get; } = new Cursor();
        public ElementPosition InnerPlotPosition { get; } = new ElementPosition();
    }

    public class Legend
    {
        public string Name { get; set; } = "";
    }

    public class DataPoint
    {
        public double XValue { get; set; }
        public double[] YValues { get; set; } = { 0 };
    }

    public class DataPointCollection : Collection<DataPoint>
    {
    }

    public class Series
    {
        public string Name { get; set; } = "";
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Line;
        public ChartImageAlignmentStyle BackImageAlignment { get; set; }
        public Color Color { get; set; } = Color.Blue;
        public bool IsVisibleInLegend { get; set; } = true;
        public DataPointCollection Points { get; } = new DataPointCollection();
    }

    public class Title
    {
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
        public Font Font { get; set; } = Control.DefaultFont;
        public Color ForeColor { get; set; } = Color.Black;
        public ElementPosition Position { get; } = new ElementPosition();
    }

    public class Chart : Control, ISupportInitialize
    {
        private readonly Timer m_Refresh = new Timer { Interval = 250 };

        /// <summary>The chart redraws itself a few times a second, so that changed settings and
        /// points show without a call to Invalidate.</summary>
        public Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint, true);
            m_Refresh.Tick += (s, e) => Invalidate();
            m_Refresh.Start();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                m_Refresh.Dispose();
            base.Dispose(disposing);
        }

        public AntiAliasingStyles AntiAliasing { get; set; } = AntiAliasingStyles.All;
        public Collection<ChartArea> ChartAreas { get; } = new Collection<ChartArea>();
        /// <summary>
        /// Legends are stored but never drawn in this stub, unlike the library, which draws a
        /// legend for each series shown in it.
        /// </summary>
        public Collection<Legend> Legends { get; } = new Collection<Legend>();
        public Collection<Series> Series { get; } = new Collection<Series>();
        public Collection<Title> Titles { get; } = new Collection<Title>();

        public void BeginInit() { }

        public void EndInit() => Invalidate();

        /// <summary>The chart area takes the whole chart but a margin on the right for the last
        /// label; the plot lies within it.</summary>
        private RectangleF PlotArea(ChartArea area) =>
            area.InnerPlotPosition.ToRectangle(new RectangleF(0, 0, ClientSize.Width * 0.96f, ClientSize.Height),
                new RectangleF(ClientSize.Width * 0.1f, ClientSize.Height * 0.05f, ClientSize.Width * 0.85f, ClientSize.Height * 0.8f));

        /// <summary>A click moves the area's user-enabled cursors to the value under the mouse, or
        /// to NaN outside the plot.</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            if (ChartAreas.Count > 0) {
                ChartArea area = ChartAreas[0];
                RectangleF plot = PlotArea(area);
                bool inside = plot.Contains(e.X, e.Y) && area.AxisX.HasRange && area.AxisY.HasRange;
                if (area.CursorX.IsUserEnabled) {
                    if (inside) area.CursorX.MoveTo(area.AxisX.Minimum + (e.X - plot.Left) / plot.Width * (area.AxisX.Maximum - area.AxisX.Minimum));
                    else area.CursorX.Position = double.NaN;
                }
                if (area.CursorY.IsUserEnabled) {
                    if (inside) area.CursorY.MoveTo(area.AxisY.Maximum - (e.Y - plot.Top) / plot.Height * (area.AxisY.Maximum - area.AxisY.Minimum));
                    else area.CursorY.Position = double.NaN;
                }
                Invalidate();
            }
            base.OnMouseDown(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            g.Clear(BackColor);
            foreach (ChartArea area in ChartAreas)
                PaintArea(g, area);
            foreach (Title title in Titles)
                if (title.Visible)
                    using (var brush = new SolidBrush(title.ForeColor))
                        g.DrawString(title.Text, title.Font, brush, title.Position.ToRectangle(ClientRectangle, new RectangleF(0, 0, ClientSize.Width, ClientSize.Height * 0.1f)),
                            new StringFormat { Alignment = StringAlignment.Center });
            base.OnPaint(e);
        }

        private static Pen NewPen(Color color, ChartDashStyle style)
        {
            var pen = new Pen(color);
            if (style == ChartDashStyle.Dash) pen.DashStyle = DashStyle.Dash;
            else if (style == ChartDashStyle.Dot) pen.DashStyle = DashStyle.Dot;
            else if (style == ChartDashStyle.DashDot) pen.DashStyle = DashStyle.DashDot;
            return pen;
        }

        private void PaintArea(Graphics g, ChartArea area)
        {
            Axis x = area.AxisX, y = area.AxisY;
            RectangleF plot = PlotArea(area);
            if (!x.HasRange || !y.HasRange || plot.Width <= 0 || plot.Height <= 0)
                return;
            Func<double, float> px = v => (float)(plot.Left + (v - x.Minimum) / (x.Maximum - x.Minimum) * plot.Width);
            Func<double, float> py = v => (float)(plot.Bottom - (v - y.Minimum) / (y.Maximum - y.Minimum) * plot.Height);
            using (var back = new SolidBrush(area.BackColor))
                g.FillRectangle(back, plot);

            foreach (Grid grid in new[] { x.MinorGrid, x.MajorGrid })
                if (grid.Enabled && grid.Interval > 0)
                    using (Pen pen = NewPen(grid.LineColor, grid.LineDashStyle))
                        for (double v = x.Minimum; v <= x.Maximum + grid.Interval / 1000; v += grid.Interval)
                            g.DrawLine(pen, px(v), plot.Top, px(v), plot.Bottom);
            foreach (Grid grid in new[] { y.MinorGrid, y.MajorGrid })
                if (grid.Enabled && grid.Interval > 0)
                    using (Pen pen = NewPen(grid.LineColor, grid.LineDashStyle))
                        for (double v = y.Minimum; v <= y.Maximum + grid.Interval / 1000; v += grid.Interval)
                            g.DrawLine(pen, plot.Left, py(v), plot.Right, py(v));

            using (var xLabel = new SolidBrush(x.LabelStyle.ForeColor))
                if (x.Interval > 0)
                    for (double v = x.Minimum; v <= x.Maximum + x.Interval / 1000; v += x.Interval)
                        g.DrawString(v.ToString(x.LabelStyle.Format), x.LabelStyle.Font, xLabel, px(v), plot.Bottom + 2, new StringFormat { Alignment = StringAlignment.Center });
            using (var yLabel = new SolidBrush(y.LabelStyle.ForeColor))
                if (y.Interval > 0)
                    for (double v = y.Minimum; v <= y.Maximum + y.Interval / 1000; v += y.Interval)
                        g.DrawString(v.ToString(y.LabelStyle.Format), y.LabelStyle.Font, yLabel, plot.Left - 2, py(v), new StringFormat { Alignment = StringAlignment.Far, LineAlignment = StringAlignment.Center });
            using (var xTitle = new SolidBrush(x.TitleForeColor))
                g.DrawString(x.Title, x.TitleFont, xTitle, plot.Left + plot.Width / 2, ClientSize.Height - x.TitleFont.Height - 2, new StringFormat { Alignment = StringAlignment.Center });
            using (var yTitle = new SolidBrush(y.TitleForeColor))
                g.DrawString(y.Title, y.TitleFont, yTitle, 2, plot.Top, new StringFormat(StringFormatFlags.DirectionVertical));

            Region clip = g.Clip;
            g.SetClip(plot);
            // Every series is drawn in every area here, because Series.ChartArea is not consulted;
            // the library draws a series only in the area it names.
            foreach (Series series in Series)
                using (var pen = new Pen(series.Color))
                    for (int i = 1; i < series.Points.Count; i++)
                        g.DrawLine(pen, px(series.Points[i - 1].XValue), py(series.Points[i - 1].YValues[0]), px(series.Points[i].XValue), py(series.Points[i].YValues[0]));
            if (!double.IsNaN(area.CursorX.Position))
                using (Pen pen = NewPen(area.CursorX.LineColor, area.CursorX.LineDashStyle))
                    g.DrawLine(pen, px(area.CursorX.Position), plot.Top, px(area.CursorX.Position), plot.Bottom);
            if (!double.IsNaN(area.CursorY.Position))
                using (Pen pen = NewPen(area.CursorY.LineColor, area.CursorY.LineDashStyle))
                    g.DrawLine(pen, plot.Left, py(area.CursorY.Position), plot.Right, py(area.CursorY.Position));
            g.Clip = clip;
        }
    }
}
