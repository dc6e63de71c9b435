/*
 * Keeps one series of numbers and paints it as a line chart with a five-line value grid, three
 * x-axis labels and a frame. valuesArray fills the parallel values and labels arrays but does not
 * repaint. drawGraph sets the drawn flag and invalidates, and OnPaint draws nothing until
 * drawGraph has run and values is non-empty. exportImage runs the same painting into a bitmap and
 * writes it as PNG.
 */
namespace AxminoTo
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// The chart of one measurement's values as a managed Windows Forms control (Mono has no
    /// ActiveX host): a line chart of the values passed to valuesArray.
    /// </summary>
    public class AxctlChart : Control, ISupportInitialize, minoTo._ctlChart
    {
        /// <summary>
        /// values and labels always have the same length, since valuesArray replaces both together;
        /// starting empty makes OnPaint return early before any data arrives.
        /// </summary>
        private double[] values = new double[0];
        private string[] labels = new string[0];
        /// <summary>
        /// Set only by drawGraph and never cleared, so later valuesArray data shows at the next
        /// repaint.
        /// </summary>
        private bool drawn;

        public AxctlChart()
        {
            // ResizeRedraw is needed because every coordinate in OnPaint is derived from Width and
            // Height.
            DoubleBuffered = true;
            ResizeRedraw = true;
            BackColor = Color.White;
        }

        /// <summary>Kept for the designer; a managed control has no ActiveX state.</summary>
        public AxHost.State OcxState { get; set; }
        public ContainerControl ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>
        /// Takes a 1-D array of numbers, or a 2-D array of rows whose first column is the label
        /// (a time) and whose last column is the value.
        /// </summary>
        public void valuesArray(ref object arrValues)
        {
            var a = (Array)arrValues;
            // Indexing from the lower bound reads arrays that do not start at 0, such as 1-based
            // ones, from their first row.
            int n = a.GetLength(0), r0 = a.GetLowerBound(0);
            values = new double[n];
            labels = new string[n];
            for (int i = 0; i < n; i++)
            {
                // For a 2-D array the value is the last column, so rows of time, other, value
                // yield the third column; a non-numeric string throws.
                values[i] = Convert.ToDouble(a.Rank == 1 ? a.GetValue(r0 + i) : a.GetValue(r0 + i, a.GetUpperBound(1)));
                // A 1-D array gets 1-based position labels "1", "2" and so on.
                labels[i] = a.Rank == 1 ? (i + 1).ToString() : Convert.ToString(a.GetValue(r0 + i, a.GetLowerBound(1)));
            }
        }

        public void drawGraph() { drawn = true; Invalidate(); }

        /// <summary>Saves the chart as a PNG file that the user picks.</summary>
        public void exportImage()
        {
            // The bitmap has the control's current size and is disposed whether or not the user
            // confirms.
            using (var dlg = new SaveFileDialog { Filter = "PNG (*.png)|*.png", DefaultExt = "png" })
            using (var bmp = new Bitmap(Width, Height))
                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    DrawToBitmap(bmp, new Rectangle(0, 0, Width, Height));
                    bmp.Save(dlg.FileName, System.Drawing.Imaging.ImageFormat.Png);
                }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            int n = values.Length;
            if (!drawn || n == 0) return;
            Graphics g = e.Graphics;
            double lo = values[0], hi = values[0];
            foreach (double v in values) { lo = Math.Min(lo, v); hi = Math.Max(hi, v); }
            // A flat series gets a range of 2 so that py never divides by zero: all values 5 give
            // lo 4 and hi 6, with the line in the middle.
            if (hi == lo) { lo -= 1; hi += 1; }
            // The left margin is the width of hi with two decimals plus one digit, room for the
            // grid labels; fh is the top margin and, doubled, the right and bottom margins.
            float fh = Font.GetHeight(g), left = g.MeasureString(hi.ToString("0.00") + "0", Font).Width;
            var area = new RectangleF(left, fh, Width - left - 2 * fh, Height - 3 * fh);
            if (area.Width < 2 || area.Height < 2) return;
            using (var axis = new Pen(ForeColor))
            using (var text = new SolidBrush(ForeColor))
            using (var grid = new Pen(Color.LightGray))
            using (var line = new Pen(Color.Blue, 2))
            using (var right = new StringFormat { Alignment = StringAlignment.Far, LineAlignment = StringAlignment.Center })
            using (var center = new StringFormat { Alignment = StringAlignment.Center })
            {
                // The grid labels are lo plus quarter steps of the range: lo 4 and hi 6 give 4,
                // 4.5, 5, 5.5, 6, from bottom to top.
                for (int i = 0; i <= 4; i++)
                {
                    float y = area.Bottom - area.Height * i / 4;
                    g.DrawLine(grid, area.Left, y, area.Right, y);
                    g.DrawString((lo + (hi - lo) * i / 4).ToString("0.##"), Font, text, area.Left - 2, y, right);
                }
                // Points are spread evenly from the left edge to the right edge: with n 5 and
                // width 400 they are 100 apart; a single point is centred.
                Func<int, float> px = i => n == 1 ? area.Left + area.Width / 2 : area.Left + area.Width * i / (n - 1);
                Func<int, float> py = i => area.Bottom - area.Height * (float)((values[i] - lo) / (hi - lo));
                // The labels go at the first, middle and last index; with n 1 all three are index
                // 0, drawn on top of each other.
                foreach (int i in new[] { 0, n / 2, n - 1 })
                    g.DrawString(labels[i], Font, text, px(i), area.Bottom + 2, center);
                g.DrawRectangle(axis, area.X, area.Y, area.Width, area.Height);
                var pts = new PointF[n];
                for (int i = 0; i < n; i++) pts[i] = new PointF(px(i), py(i));
                // DrawLines needs at least two points, so a single value is drawn as a 4-pixel
                // dot.
                if (n > 1) g.DrawLines(line, pts); else g.FillEllipse(Brushes.Blue, pts[0].X - 2, pts[0].Y - 2, 4, 4);
            }
        }
    }
}
