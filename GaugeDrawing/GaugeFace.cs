/*
 * Holds one gauge's scale, value, unit, zones and flags in GaugeFace and paints them as a needle
 * dial or a horizontal bar, chosen once by the round flag. GaugeControl owns a face, routes
 * OnPaint to it and takes the scale and value. ZonedGaugeControl adds setters for limits, unit and
 * zones. Every setter writes a face field and then invalidates, so the next paint reads the
 * current state. The owner's Text serves as the type label.
 */
namespace GaugeDrawing
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Scale, zones, value and unit of one managed gauge, and its painting: a round dial with a
    /// needle, or a horizontal scale with a bar. Linked into each gauge part's project.
    /// </summary>
    internal sealed class GaugeFace
    {
#pragma warning disable 649 // gauges that take no zones leave them unset
        /// <summary>
        /// Zone bounds default to 0 and the scale to 0 to 100; double fields let short and VARIANT
        /// setters both widen into them.
        /// </summary>
        public double Min = 0, Max = 100, Value, GreenMin, GreenMax, YellowMin, YellowMax, UpperRedMin, LowerRedMax;
        /// <summary>
        /// Zone flags start false, so no zone is drawn until its flag is set.
        /// </summary>
        public bool Green, Yellow, UpperRed, LowerRed, ShowType = true, Border;
        public string Unit = "";
#pragma warning restore 649
        private readonly Control owner;
        /// <summary>
        /// Fixed at construction; there is no way to switch between dial and bar afterwards.
        /// </summary>
        private readonly bool round;

        public GaugeFace(Control owner, bool round)
        {
            this.owner = owner;
            this.round = round;
            // These colours are set during the owner's construction, so any colour assigned to the
            // control afterwards replaces them.
            owner.BackColor = Color.Black;
            owner.ForeColor = Color.White;
        }

        /// <summary>Sets the scale and unit from the values a drawGauge call passes.</summary>
        public void SetScale(object min, object max, object unit)
        {
            // A null min or max becomes 0 and a non-numeric string throws; a null unit becomes an
            // empty string.
            Min = Convert.ToDouble(min);
            Max = Convert.ToDouble(max);
            Unit = Convert.ToString(unit);
            owner.Invalidate();
        }

        /// <summary>Position of v on the scale, 0 to 1, clamped.</summary>
        private double Frac(double v)
        {
            // Example: Min 0, Max 200 and v 50 give 0.25, and v 250 gives 1. A zero-width scale
            // maps everything to 0 instead of dividing by zero; Min above Max reverses the scale.
            return Max == Min ? 0 : Math.Max(0, Math.Min(1, (v - Min) / (Max - Min)));
        }

        private static string Num(double v)
        {
            // At most one decimal: 12.34 shows as "12.3" and 5.0 as "5".
            return v.ToString("0.#");
        }

        /// <summary>Zones in the order they are drawn, later ones over earlier ones.</summary>
        private void Zones(Action<Color, double, double> zone)
        {
            if (Green) zone(Color.LimeGreen, GreenMin, GreenMax);
            if (Yellow) zone(Color.Gold, YellowMin, YellowMax);
            // Upper red always ends at Max and lower red always starts at Min, so each needs only
            // one bound; lower red is drawn last and covers any overlap.
            if (UpperRed) zone(Color.Red, UpperRedMin, Max);
            if (LowerRed) zone(Color.Red, Min, LowerRedMax);
        }

        public void Paint(Graphics g)
        {
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            int w = owner.ClientSize.Width, h = owner.ClientSize.Height;
            if (w < 4 || h < 4) return;
            using (var fg = new Pen(owner.ForeColor))
            using (var text = new SolidBrush(owner.ForeColor))
            {
                if (round) PaintDial(g, w, h, fg, text);
                else PaintBar(g, w, h, fg, text);
                // The border is drawn last, over the face, and inset by one pixel so its right and
                // bottom edges fall inside the client area.
                if (Border) g.DrawRectangle(fg, 0, 0, w - 1, h - 1);
            }
        }

        private void PaintDial(Graphics g, int w, int h, Pen fg, Brush text)
        {
            float r = Math.Min(w, h) / 2f - 3, cx = w / 2f, cy = h / 2f;
            // GDI+ angles run clockwise from 3 o'clock, so the scale starts lower left at 135
            // degrees and sweeps 270 degrees to lower right, leaving the gap at the bottom; a
            // fraction of 0.5 gives 270 degrees, straight up.
            Func<double, float> angle = v => (float)(135 + 270 * Frac(v));
            Func<double, float, PointF> at = (v, rr) => new PointF(cx + rr * (float)Math.Cos(angle(v) * Math.PI / 180), cy + rr * (float)Math.Sin(angle(v) * Math.PI / 180));
            g.DrawEllipse(fg, cx - r, cy - r, 2 * r, 2 * r);
            float zr = r * 0.86f;
            Zones((c, lo, hi) =>
            {
                using (var p = new Pen(c, r * 0.1f))
                    g.DrawArc(p, cx - zr, cy - zr, 2 * zr, 2 * zr, angle(Math.Min(lo, hi)), angle(Math.Max(lo, hi)) - angle(Math.Min(lo, hi)));
            });
            using (var font = new Font(FontFamily.GenericSansSerif, Math.Max(5f, r * 0.13f), GraphicsUnit.Pixel))
            using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
            {
                // There are eleven ticks at tenths of the scale, and every even tick is longer and
                // labelled: 0 to 100 gives labels 0, 20 through 100.
                for (int i = 0; i <= 10; i++)
                {
                    double v = Min + (Max - Min) * i / 10;
                    g.DrawLine(fg, at(v, r * 0.93f), at(v, i % 2 == 0 ? r * 0.75f : r * 0.82f));
                    if (i % 2 == 0) g.DrawString(Num(v), font, text, at(v, r * 0.6f), sf);
                }
                if (ShowType && owner.Text != "") g.DrawString(owner.Text, font, text, cx, cy - r * 0.35f, sf);
                // The readout shows the raw value even when Frac clamps the needle at an end of
                // the scale.
                g.DrawString(Num(Value) + " " + Unit, font, text, cx, cy + r * 0.75f, sf);
            }
            using (var needle = new Pen(Color.Orange, Math.Max(2f, r * 0.04f)))
                g.DrawLine(needle, cx, cy, at(Value, r * 0.8f).X, at(Value, r * 0.8f).Y);
            g.FillEllipse(Brushes.Orange, cx - r * 0.07f, cy - r * 0.07f, r * 0.14f, r * 0.14f);
        }

        private void PaintBar(Graphics g, int w, int h, Pen fg, Brush text)
        {
            // The padding is 6% of the height but at least 2 pixels; the track takes the top 42%
            // of the height.
            float pad = Math.Max(2f, h * 0.06f), x = pad, bw = w - 2 * pad;
            var track = new RectangleF(x, pad, bw, h * 0.42f);
            // The zone strip sits directly under the track and is 10% of the height tall.
            float zy = track.Bottom + 1, zh = h * 0.1f;
            Zones((c, lo, hi) =>
            {
                using (var b = new SolidBrush(c))
                    g.FillRectangle(b, x + bw * (float)Frac(Math.Min(lo, hi)), zy, bw * (float)(Frac(Math.Max(lo, hi)) - Frac(Math.Min(lo, hi))), zh);
            });
            // The fill width uses the clamped fraction, so a value at or below Min draws no bar.
            g.FillRectangle(Brushes.DeepSkyBlue, x, track.Y, bw * (float)Frac(Value), track.Height);
            g.DrawRectangle(fg, track.X, track.Y, track.Width, track.Height);
            for (int i = 0; i <= 10; i++)
                g.DrawLine(fg, x + bw * i / 10, zy + zh, x + bw * i / 10, zy + zh + (i % 5 == 0 ? h * 0.1f : h * 0.05f));
            using (var font = new Font(FontFamily.GenericSansSerif, Math.Max(5f, Math.Min(h * 0.22f, w * 0.06f)), GraphicsUnit.Pixel))
            using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
            {
                var row = new RectangleF(x, 0, bw, h - 1);
                // The readout is centred in the track in fixed white, whatever ForeColor is.
                g.DrawString(Num(Value) + " " + Unit, font, Brushes.White, track, sf);
                // The StringFormat is reused and changed step by step, so the order matters: the
                // type label goes bottom centre, then Min bottom left, then Max bottom right.
                sf.LineAlignment = StringAlignment.Far;
                if (ShowType && owner.Text != "") g.DrawString(owner.Text, font, text, row, sf);
                sf.Alignment = StringAlignment.Near;
                g.DrawString(Num(Min), font, text, row, sf);
                sf.Alignment = StringAlignment.Far;
                g.DrawString(Num(Max), font, text, row, sf);
            }
        }
    }

    /// <summary>
    /// What every managed gauge control shares: the designer's ActiveX leftovers, the scale, the
    /// value and the painting through its GaugeFace.
    /// </summary>
    public abstract class GaugeControl : Control, ISupportInitialize
    {
        /// <summary>
        /// Derived gauges reach the shared face only through this field, and their setters and
        /// OnPaint all work on the same face.
        /// </summary>
        private protected readonly GaugeFace f;

        private protected GaugeControl(bool round)
        {
            DoubleBuffered = true;
            ResizeRedraw = true;
            // The face is created last, and its constructor sets this control's colours.
            f = new GaugeFace(this, round);
        }

        /// <summary>Kept for the designer; a managed control has no ActiveX state.</summary>
        public AxHost.State OcxState { get; set; }
        public ContainerControl ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        public void drawGauge(ref object minValue, ref object maxValue, ref object unitOfMeasure) { f.SetScale(minValue, maxValue, unitOfMeasure); }
        /// <summary>
        /// A null value becomes 0 and a non-numeric string throws.
        /// </summary>
        public void setNeedleValue(ref object value) { f.Value = Convert.ToDouble(value); Invalidate(); }

        protected override void OnPaint(PaintEventArgs e) { f.Paint(e.Graphics); }
    }

    /// <summary>A gauge that also takes its scale by property and by setter, and its four zones.</summary>
    public abstract class ZonedGaugeControl : GaugeControl
    {
        private protected ZonedGaugeControl(bool round) : base(round) { }

        /// <summary>
        /// The getter casts to short, so the fractional part is dropped: 99.7 reads as 99.
        /// </summary>
        public short maximumValue { get { return (short)f.Max; } set { f.Max = value; Invalidate(); } }
        public short minimumValue { get { return (short)f.Min; } set { f.Min = value; Invalidate(); } }
        /// <summary>
        /// Read-only here; the unit changes through setUnitOfMeasure or drawGauge.
        /// </summary>
        public string unitOfMeasure { get { return f.Unit; } }

        /// <summary>
        /// Returns the last value set, boxed as a double and unclamped.
        /// </summary>
        public object getGaugeValue() { return f.Value; }
        public void setGaugeMinimum(ref object value) { f.Min = Convert.ToDouble(value); Invalidate(); }
        public void setGaugeMaximum(ref object value) { f.Max = Convert.ToDouble(value); Invalidate(); }
        public void setUnitOfMeasure(ref string value) { f.Unit = value; Invalidate(); }
        public void showGaugeType(ref bool show) { f.ShowType = show; Invalidate(); }
        /// <summary>
        /// This sets the bounds only; the zone appears only after drawGreenRegionColor(true).
        /// </summary>
        public void setGreenRegion(ref object minValue, ref object maxValue) { f.GreenMin = Convert.ToDouble(minValue); f.GreenMax = Convert.ToDouble(maxValue); Invalidate(); }
        public void setGreenRegionMaximum(ref double value) { f.GreenMax = value; Invalidate(); }
        public void setGreenRegionMinimum(ref double value) { f.GreenMin = value; Invalidate(); }
        public void setYellowRegionMaximum(ref double value) { f.YellowMax = value; Invalidate(); }
        public void setYellowRegionMinimum(ref double value) { f.YellowMin = value; Invalidate(); }
        public void setUpperRedRegionMinimum(ref double value) { f.UpperRedMin = value; Invalidate(); }
        public void setLowerRedRegionMaximum(ref double value) { f.LowerRedMax = value; Invalidate(); }
        public void drawGreenRegionColor(ref bool value) { f.Green = value; Invalidate(); }
        public void drawYellowRegionColor(ref bool value) { f.Yellow = value; Invalidate(); }
        public void drawUpperRedRegionColor(ref bool value) { f.UpperRed = value; Invalidate(); }
        public void drawLowerRedRegionColor(ref bool value) { f.LowerRed = value; Invalidate(); }
    }
}
