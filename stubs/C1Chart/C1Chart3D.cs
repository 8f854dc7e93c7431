// Stand-in for the chart control C1.Win.C1Chart3D.C1Chart3D: keeps the grid WCS gives it and draws it shaded.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Chart3D
{
    public enum View3DEnum { Surface = 0, TopView = 2 }

    public class C1Chart3D : Control
    {
        public ChartArea ChartArea { get; } = new ChartArea();
        public List<ChartGroup> ChartGroups { get; } = new List<ChartGroup> { new ChartGroup() };

        public C1Chart3D()
        {
            DoubleBuffered = true;
            BackColor = Color.Black;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            SetGrid grid = ChartGroups[0].ChartData.SetGrid;
            int rows = grid.RowCount, cols = grid.ColumnCount;
            if (rows < 2 || cols < 2) return;
            double min = double.MaxValue, max = double.MinValue;
            for (int r = 0; r < rows; r++)
                for (int c = 0; c < cols; c++) { min = Math.Min(min, grid[r, c]); max = Math.Max(max, grid[r, c]); }
            double span = Math.Max(1, max - min);
            bool top = ChartArea.View.View3D == View3DEnum.TopView;
            // Surface view: rows step back up and to the right, the brightness lifts each point.
            float cw = (Width - 20f) / (top ? cols - 1 : cols - 1 + rows / 2f), ch = (Height - 20f) / (rows - 1) * (top ? 1 : 0.55f);
            float lift = (Height - 20f) * 0.4f;
            // Cells from the back row to the front, so that nearer cells cover farther ones.
            for (int r = rows - 2; r >= 0; r--)
                for (int c = 0; c < cols - 1; c++)
                {
                    double v = (grid[r, c] + grid[r + 1, c] + grid[r, c + 1] + grid[r + 1, c + 1]) / 4;
                    int s = (int)(255 * (v - min) / span);
                    using (var b = new SolidBrush(Color.FromArgb(s, s / 2 + 64, 255 - s)))
                    {
                        if (top) { e.Graphics.FillRectangle(b, 10 + c * cw, 10 + r * ch, cw + 1, ch + 1); continue; }
                        Func<int, int, PointF> p = (rr, cc) => new PointF(10 + cc * cw + rr * cw / 2,
                            Height - 10 - rr * ch - (float)((grid[rr, cc] - min) / span) * lift);
                        PointF[] q = { p(r, c), p(r, c + 1), p(r + 1, c + 1), p(r + 1, c) };
                        e.Graphics.FillPolygon(b, q);
                        e.Graphics.DrawPolygon(Pens.Black, q);
                    }
                }
        }
    }

    public class ChartArea
    {
        public View View { get; } = new View();
    }

    public class View
    {
        public View3DEnum View3D { get; set; }
    }

    public class ChartGroup
    {
        public ChartData ChartData { get; } = new ChartData();
    }

    public class ChartData
    {
        public SetGrid SetGrid { get; } = new SetGrid();
    }

    public class SetGrid
    {
        private double[,] values = new double[0, 0];

        public int RowCount { get { return values.GetLength(0); } set { Resize(value, ColumnCount); } }
        public int ColumnCount { get { return values.GetLength(1); } set { Resize(RowCount, value); } }

        public double this[int row, int column] { get { return values[row, column]; } set { values[row, column] = value; } }

        private void Resize(int rows, int cols)
        {
            var n = new double[rows, cols];
            for (int r = 0; r < Math.Min(rows, RowCount); r++)
                for (int c = 0; c < Math.Min(cols, ColumnCount); c++) n[r, c] = values[r, c];
            values = n;
        }
    }
}
