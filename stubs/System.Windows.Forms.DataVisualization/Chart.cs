// Stand-in for the Windows Forms Chart control (System.Windows.Forms.DataVisualization.Charting), a
// renderer: Mono's copy throws NotImplementedException. It holds the chart areas, legends and series
// the code sets up and draws each series as a plain line or column plot within its area's axes.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum SeriesChartType { Point = 0, FastPoint = 1, Bubble = 2, Line = 3, Spline = 4, StepLine = 5, FastLine = 6, Bar = 7, StackedBar = 8, StackedBar100 = 9, Column = 10, Area = 13, Pie = 17 }

    public class ElementPosition
    {
        public bool Auto { get; set; } = true;
        public float X { get; set; }
        public float Y { get; set; }
        public float Width { get; set; } = 100;
        public float Height { get; set; } = 100;
    }

    public class Axis
    {
        public double Interval { get; set; }
        public bool IsMarginVisible { get; set; } = true;
        public double Maximum { get; set; } = double.NaN;
        public double Minimum { get; set; } = double.NaN;
        public string Title { get; set; } = "";
    }

    public class ChartArea
    {
        public string Name { get; set; } = "";
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
        public ElementPosition Position { get; } = new ElementPosition();
    }

    public class Legend
    {
        public string Name { get; set; } = "";
    }

    public class DataPoint
    {
        public DataPoint() { }
        public DataPoint(double xValue, double yValue) { XValue = xValue; YValues = new[] { yValue }; }
        public double XValue { get; set; }
        public double[] YValues { get; set; } = { 0 };
    }

    public class DataPointCollection : Collection<DataPoint>
    {
        public int AddXY(double x, double y) { Add(new DataPoint(x, y)); return Count - 1; }
    }

    public class Series
    {
        public Series() { }
        public Series(string name) { Name = name; }
        public string Name { get; set; } = "";
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Column;
        public DataPointCollection Points { get; } = new DataPointCollection();
    }

    public class Chart : Control, ISupportInitialize
    {
        public Collection<ChartArea> ChartAreas { get; } = new Collection<ChartArea>();
        public Collection<Legend> Legends { get; } = new Collection<Legend>();
        public Collection<Series> Series { get; } = new Collection<Series>();

        public Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = Color.White;
        }

        public void BeginInit() { }
        public void EndInit() { Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            foreach (var area in ChartAreas)
            {
                var p = area.Position;
                var box = p.Auto ? new RectangleF(0, 0, Width, Height)
                                 : new RectangleF(Width * p.X / 100, Height * p.Y / 100, Width * p.Width / 100, Height * p.Height / 100);
                var plot = RectangleF.FromLTRB(box.Left + 30, box.Top + 5, box.Right - 5, box.Bottom - 20);
                if (plot.Width <= 0 || plot.Height <= 0) continue;
                g.DrawRectangle(Pens.Gray, plot.X, plot.Y, plot.Width, plot.Height);
                var series = Series.Where(s => s.ChartArea == area.Name || (s.ChartArea == "" && area == ChartAreas[0])).ToList();
                var points = series.SelectMany(s => s.Points).ToList();
                double xmin = !double.IsNaN(area.AxisX.Minimum) ? area.AxisX.Minimum : points.Select(d => d.XValue).DefaultIfEmpty(0).Min();
                double xmax = !double.IsNaN(area.AxisX.Maximum) ? area.AxisX.Maximum : points.Select(d => d.XValue).DefaultIfEmpty(1).Max();
                double ymin = !double.IsNaN(area.AxisY.Minimum) ? area.AxisY.Minimum : Math.Min(0, points.Select(d => d.YValues[0]).DefaultIfEmpty(0).Min());
                double ymax = !double.IsNaN(area.AxisY.Maximum) ? area.AxisY.Maximum : points.Select(d => d.YValues[0]).DefaultIfEmpty(1).Max();
                if (xmax <= xmin) xmax = xmin + 1;
                if (ymax <= ymin) ymax = ymin + 1;
                Func<DataPoint, PointF> at = d => new PointF(
                    plot.Left + (float)((d.XValue - xmin) / (xmax - xmin)) * plot.Width,
                    plot.Bottom - (float)((d.YValues[0] - ymin) / (ymax - ymin)) * plot.Height);
                g.DrawString(ymax.ToString(), Font, Brushes.Black, box.Left, plot.Top);
                g.DrawString(ymin.ToString(), Font, Brushes.Black, box.Left, plot.Bottom - Font.Height);
                g.DrawString(area.AxisX.Title, Font, Brushes.Black, plot.Left, plot.Bottom + 2);
                Color[] colours = { Color.SteelBlue, Color.OrangeRed, Color.SeaGreen, Color.Goldenrod };
                for (int i = 0; i < series.Count; i++)
                {
                    var pts = series[i].Points.Select(at).ToArray();
                    using (var pen = new Pen(colours[i % colours.Length], 2))
                    using (var brush = new SolidBrush(colours[i % colours.Length]))
                    {
                        if (series[i].ChartType == SeriesChartType.Column || series[i].ChartType == SeriesChartType.Bar)
                            foreach (var pt in pts) g.FillRectangle(brush, pt.X - 3, pt.Y, 6, plot.Bottom - pt.Y);
                        else if (pts.Length > 1) g.DrawLines(pen, pts);
                        else foreach (var pt in pts) g.FillEllipse(brush, pt.X - 2, pt.Y - 2, 4, 4);
                    }
                }
            }
        }
    }
}
