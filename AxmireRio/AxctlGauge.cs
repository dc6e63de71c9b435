namespace AxmireRio
{
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 5, a narrow 5:1 horizontal scale with a bar, as a managed Windows Forms control
    /// (Mono has no ActiveX host).
    /// </summary>
    public class AxctlGauge : GaugeControl, mireRio._ctlGauge
    {
        public AxctlGauge() : base(false) { }

        public void drawGauge() { Invalidate(); }
        public void setValue(ref double value) { f.Value = value; Invalidate(); }
    }
}
