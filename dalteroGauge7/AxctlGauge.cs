namespace AxdtkmGauge7
{
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 7, a square dial with a needle, as a managed Windows Forms control (Mono has no
    /// ActiveX host).
    /// </summary>
    public class AxctlGauge : GaugeControl
    {
        public AxctlGauge() : base(true) { }
    }
}
