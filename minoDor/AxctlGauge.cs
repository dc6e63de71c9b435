namespace AxminoDor
{
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 3, a wide 3:1 horizontal scale with a bar, as a managed Windows Forms control
    /// (Mono has no ActiveX host).
    /// </summary>
    public class AxctlGauge : ZonedGaugeControl, minoDor._ctlGauge
    {
        public AxctlGauge() : base(false) { }
    }
}
