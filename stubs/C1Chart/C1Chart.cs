// Stand-in for the chart control C1.Win.C1Chart.C1Chart: keeps the series WCS gives it and draws them as lines.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1Chart
{
    public class C1Chart : Control
    {
        public ChartGroups ChartGroups { get; } = new ChartGroups();

        public C1Chart()
        {
            DoubleBuffered = true;
            BackColor = Color.White;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            var series = ChartGroups.ChartGroupsCollection[0].ChartData.SeriesList;
            // Points of all series, sorted by X so that each series runs as a line against time.
            var lines = series.Select(s => Enumerable.Range(0, Math.Min(s.X.Length, s.Y.Length))
                .Select(i => new PointF((float)s.X[i], (float)s.Y[i])).OrderBy(p => p.X).ToList()).ToList();
            var all = lines.SelectMany(l => l).ToList();
            float xMax = Math.Max(60, all.Count > 0 ? all.Max(p => p.X) : 0);
            float yMax = Math.Max(10, all.Count > 0 ? all.Max(p => Math.Abs(p.Y)) : 0);
            Rectangle r = new Rectangle(30, 8, Math.Max(1, Width - 40), Math.Max(1, Height - 24));
            Func<PointF, PointF> map = p => new PointF(r.Left + p.X / xMax * r.Width, r.Top + r.Height / 2f - p.Y / yMax * r.Height / 2f);
            g.DrawRectangle(Pens.Gray, r);
            g.DrawLine(Pens.Gray, r.Left, r.Top + r.Height / 2, r.Right, r.Top + r.Height / 2);
            g.DrawString(yMax.ToString("0"), Font, Brushes.Black, 0, r.Top);
            g.DrawString((-yMax).ToString("0"), Font, Brushes.Black, 0, r.Bottom - Font.Height);
            g.DrawString(xMax.ToString("0") + " s", Font, Brushes.Black, r.Right - 40, r.Bottom);
            for (int i = 0; i < lines.Count; i++)
            {
                if (lines[i].Count > 1)
                    using (Pen p = new Pen(series[i].LineColor))
                        g.DrawLines(p, lines[i].Select(map).ToArray());
                g.DrawString(series[i].Label, Font, new SolidBrush(series[i].LineColor), r.Left + 4 + 60 * i, r.Top + 2);
            }
        }
    }

    public class ChartGroups
    {
        public List<ChartGroup> ChartGroupsCollection { get; } = new List<ChartGroup> { new ChartGroup() };
    }

    public class ChartGroup
    {
        public ChartData ChartData { get; } = new ChartData();
    }

    public class ChartData
    {
        public List<ChartDataSeries> SeriesList { get; } = new List<ChartDataSeries>();
    }

    public class ChartDataSeries
    {
        public string Label { get; set; } = "";
        public Color LineColor { get; set; } = Color.Blue;
        public ChartDataArray X { get; } = new ChartDataArray();
        public ChartDataArray Y { get; } = new ChartDataArray();
    }

    public class ChartDataArray
    {
        private double[] values = new double[0];

        internal int Length { get { return values.Length; } }

        internal double this[int index] { get { return values[index]; } }

        public void CopyDataIn(Array data)
        {
            values = data.Cast<object>().Select(Convert.ToDouble).ToArray();
        }
    }
}
