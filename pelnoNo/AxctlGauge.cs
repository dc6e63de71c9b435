namespace AxpelnoNo
{
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 1, a square dial with a needle, as a managed Windows Forms control (Mono has no
    /// ActiveX host).
    /// </summary>
    public class AxctlGauge : ZonedGaugeControl
    {
        public AxctlGauge() : base(true) { }
    }
}
