namespace AxdtkmGauge7
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 7, a square dial with a needle, as a managed Windows Forms control (Mono has no
    /// ActiveX host).
    /// </summary>
    public class AxctlGauge : Control, ISupportInitialize
    {
        private readonly GaugeFace f;

        public AxctlGauge()
        {
            DoubleBuffered = true;
            ResizeRedraw = true;
            f = new GaugeFace(this, true);
        }

        /// <summary>Kept for the designer; a managed control has no ActiveX state.</summary>
        public AxHost.State OcxState { get; set; }
        public ContainerControl ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        public void drawGauge(ref object minValue, ref object maxValue, ref object unitOfMeasure) { f.SetScale(minValue, maxValue, unitOfMeasure); }
        public void setNeedleValue(ref object value) { f.Value = Convert.ToDouble(value); Invalidate(); }

        protected override void OnPaint(PaintEventArgs e) { f.Paint(e.Graphics); }
    }
}
