/*
 * Draws up to six data series as coloured lines in a Windows Forms control that also implements
 * the graph's COM dispatch interface. Callers set each series' scale, label and show flag through
 * properties that write into parallel arrays indexed by series, and pass samples through
 * plotValues. OnPaint reads those same arrays to draw a legend, an optional dotted grid, a frame
 * and one polyline per shown series. The property setters do not repaint, so their changes appear
 * only after setOptions, plotValues or drawGuideLines calls Invalidate, or after a resize.
 */
namespace AxsolsaLio
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// The six-series live graph as a managed Windows Forms control (Mono has no ActiveX host).
    /// Series index: 0 kW, 1 kW request, 2 GOV, 3 kVAr, 4 kVAr request, 5 AVR, the row order of
    /// the array that plotValues takes; each series is drawn against its own minimum and maximum.
    /// </summary>
    public class AxctlGraph : Control, ISupportInitialize, solsaLio._ctlGraph
    {
        /// <summary>
        /// Colour of each series by index, used for both its legend text and its line.
        /// </summary>
        private static readonly Color[] colors = { Color.Red, Color.Orange, Color.Lime, Color.DodgerBlue, Color.Cyan, Color.Magenta };
        /// <summary>
        /// Each series starts on a scale of 0 to 100 until its Min and Max properties are set.
        /// </summary>
        private readonly double[] max = { 100, 100, 100, 100, 100, 100 }, min = new double[6];
        /// <summary>
        /// All flags start false, so nothing is drawn, not even a legend entry, until a series is
        /// switched on.
        /// </summary>
        private readonly bool[] plot = new bool[6];
        private readonly string[] names = { "Generator KW", "Requested KW", "GOV Control", "Generator KVAr", "Requested KVAr", "AVR Control" };
        /// <summary>
        /// Starts as 100 zero samples per series; plotValues replaces the whole array rather than
        /// appending to it.
        /// </summary>
        private double[,] values = new double[6, 100];
        /// <summary>
        /// Once drawGuideLines sets this, nothing in this class clears it.
        /// </summary>
        private bool guideLines;

        public AxctlGraph()
        {
            // ResizeRedraw matters because the legend wrapping and the plot area both depend on
            // Width and Height.
            DoubleBuffered = true;
            ResizeRedraw = true;
            BackColor = Color.Black;
            ForeColor = Color.White;
        }

        /// <summary>Kept for the designer; a managed control has no ActiveX state.</summary>
        public AxHost.State OcxState { get; set; }
        public ContainerControl ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        public double KWMax { get { return max[0]; } set { max[0] = value; } }
        public double TargetKWRequestMax { get { return max[1]; } set { max[1] = value; } }
        public double GOVMax { get { return max[2]; } set { max[2] = value; } }
        public double KVARMax { get { return max[3]; } set { max[3] = value; } }
        public double TargetKVARRequestMax { get { return max[4]; } set { max[4] = value; } }
        public double AVRMax { get { return max[5]; } set { max[5] = value; } }
        public double KWMin { get { return min[0]; } set { min[0] = value; } }
        public double TargetKWRequestMin { get { return min[1]; } set { min[1] = value; } }
        public double GOVMin { get { return min[2]; } set { min[2] = value; } }
        public double KVARMin { get { return min[3]; } set { min[3] = value; } }
        public double TargetKVARRequestMin { get { return min[4]; } set { min[4] = value; } }
        public double AVRMin { get { return min[5]; } set { min[5] = value; } }
        public bool plotKW { get { return plot[0]; } set { plot[0] = value; } }
        public bool plotTargetKWRequest { get { return plot[1]; } set { plot[1] = value; } }
        public bool plotGOV { get { return plot[2]; } set { plot[2] = value; } }
        public bool plotKVAR { get { return plot[3]; } set { plot[3] = value; } }
        public bool plotTargetKVARRequest { get { return plot[4]; } set { plot[4] = value; } }
        public bool plotAVR { get { return plot[5]; } set { plot[5] = value; } }
        public string KWStr { get { return names[0]; } set { names[0] = value; } }
        public string TargetKWRequestStr { get { return names[1]; } set { names[1] = value; } }
        public string GOVStr { get { return names[2]; } set { names[2] = value; } }
        public string KVARStr { get { return names[3]; } set { names[3] = value; } }
        public string TargetKVARRequestStr { get { return names[4]; } set { names[4] = value; } }
        public string AVRStr { get { return names[5]; } set { names[5] = value; } }

        /// <summary>Keeps a copy of the series (rows) by samples (columns) and repaints.</summary>
        public void plotValues(ref Array dataArray)
        {
            var v = new double[6, dataArray.GetLength(1)];
            for (int i = 0; i < Math.Min(6, dataArray.GetLength(0)); i++)
                for (int j = 0; j < v.GetLength(1); j++)
                    v[i, j] = Convert.ToDouble(dataArray.GetValue(i + dataArray.GetLowerBound(0), j + dataArray.GetLowerBound(1)));
            // The field is swapped only after the whole copy, so a failing conversion leaves the
            // previous data on screen.
            values = v;
            Invalidate();
        }

        /// <summary>Repaints with the scales, names and show flags as they are now set.</summary>
        public void setOptions() { Invalidate(); }

        public void drawGuideLines() { guideLines = true; Invalidate(); }

        /// <summary>0 gives the maxima, 1 the minima (Double()), 2 the show flags (Boolean()).</summary>
        public object giveMeValues(ref short index)
        {
            // Clones are returned so the caller cannot change the control's arrays; any other
            // index gives null.
            return index == 0 ? max.Clone() : index == 1 ? min.Clone() : index == 2 ? plot.Clone() : null;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            float x = 4, lineH = Font.GetHeight(g) + 2, lx = x, ly = 2;
            // Legend: the name and range of each shown series, in its colour, wrapped to the width.
            for (int s = 0; s < 6; s++)
            {
                if (!plot[s]) continue;
                string label = names[s] + " (" + min[s] + " - " + max[s] + ")";
                float lw = g.MeasureString(label, Font).Width + 10;
                // A label moves to a new line only when it is not already first on its line, so a
                // label wider than the control stays where it is instead of leaving an empty line
                // above it.
                if (lx > x && lx + lw > Width) { lx = x; ly += lineH; }
                using (var b = new SolidBrush(colors[s])) g.DrawString(label, Font, b, lx, ly);
                lx += lw;
            }
            // The plot area starts one line height plus 2 pixels below the last legend line, so
            // extra legend lines shrink the plot.
            var area = new RectangleF(x, ly + lineH + 2, Width - 2 * x - 1, Height - ly - lineH - 6);
            // A control too small for the legend skips the grid, frame and lines entirely.
            if (area.Width < 2 || area.Height < 2) return;
            using (var grid = new Pen(Color.DimGray) { DashStyle = System.Drawing.Drawing2D.DashStyle.Dot })
                for (int i = 1; guideLines && i < 10; i++)
                {
                    // i from 1 to 9 gives nine lines each way, splitting the area into tenths.
                    g.DrawLine(grid, area.Left + area.Width * i / 10, area.Top, area.Left + area.Width * i / 10, area.Bottom);
                    g.DrawLine(grid, area.Left, area.Top + area.Height * i / 10, area.Right, area.Top + area.Height * i / 10);
                }
            using (var frame = new Pen(ForeColor)) g.DrawRectangle(frame, area.X, area.Y, area.Width, area.Height);
            int n = values.GetLength(1);
            // At least two samples are needed: DrawLines takes two or more points, and the x step
            // divides by n - 1.
            for (int s = 0; s < 6 && n > 1; s++)
            {
                if (!plot[s]) continue;
                var pts = new PointF[n];
                // Equal minimum and maximum use a span of 1 to avoid dividing by zero.
                double span = max[s] == min[s] ? 1 : max[s] - min[s];
                for (int j = 0; j < n; j++)
                    pts[j] = new PointF(area.Left + area.Width * j / (n - 1), area.Bottom - area.Height * (float)Math.Max(0, Math.Min(1, (values[s, j] - min[s]) / span)));
                using (var p = new Pen(colors[s], 2)) g.DrawLines(p, pts);
            }
        }
    }
}
