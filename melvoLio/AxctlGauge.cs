namespace AxmelvoLio
{
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 6, a wide 3:1 horizontal scale with a bar, as a managed Windows Forms control
    /// (Mono has no ActiveX host).
    /// </summary>
    public class AxctlGauge : GaugeControl
    {
        public AxctlGauge() : base(false) { }
    }
}
