namespace AxmireRio
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 5, a narrow 5:1 horizontal scale with a bar, as a managed Windows Forms control
    /// (Mono has no ActiveX host).
    /// </summary>
    public class AxctlGauge : Control, ISupportInitialize, mireRio._ctlGauge
    {
        private readonly GaugeFace f;

        public AxctlGauge()
        {
            DoubleBuffered = true;
            ResizeRedraw = true;
            f = new GaugeFace(this, false);
        }

        /// <summary>Kept for the designer; a managed control has no ActiveX state.</summary>
        public AxHost.State OcxState { get; set; }
        public ContainerControl ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        public void drawGauge() { Invalidate(); }
        /// <summary>Sets the scale and unit, in the style of the other gauges' drawGauge.</summary>
        public void drawGauge(ref object minValue, ref object maxValue, ref object unitOfMeasure) { f.SetScale(minValue, maxValue, unitOfMeasure); }
        public void setValue(ref double value) { f.Value = value; Invalidate(); }

        protected override void OnPaint(PaintEventArgs e) { f.Paint(e.Graphics); }
    }
}
