namespace AxminoDor
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 3, a wide 3:1 horizontal scale with a bar, as a managed Windows Forms control
    /// (Mono has no ActiveX host).
    /// </summary>
    public class AxctlGauge : Control, ISupportInitialize, minoDor._ctlGauge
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

        public short maximumValue { get { return (short)f.Max; } set { f.Max = value; Invalidate(); } }
        public short minimumValue { get { return (short)f.Min; } set { f.Min = value; Invalidate(); } }
        public string unitOfMeasure { get { return f.Unit; } }

        public void drawGauge(ref object minValue, ref object maxValue, ref object unitOfMeasure) { f.SetScale(minValue, maxValue, unitOfMeasure); }
        public void setNeedleValue(ref object value) { f.Value = Convert.ToDouble(value); Invalidate(); }
        public object getGaugeValue() { return f.Value; }
        public void setGaugeMinimum(ref object value) { f.Min = Convert.ToDouble(value); Invalidate(); }
        public void setGaugeMaximum(ref object value) { f.Max = Convert.ToDouble(value); Invalidate(); }
        public void setUnitOfMeasure(ref string value) { f.Unit = value; Invalidate(); }
        public void showGaugeType(ref bool show) { f.ShowType = show; Invalidate(); }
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

        protected override void OnPaint(PaintEventArgs e) { f.Paint(e.Graphics); }
    }
}
