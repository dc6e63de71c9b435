namespace AxrenveBex
{
    using GaugeDrawing;

    /// <summary>
    /// Gauge type 2, a square dial with a needle, as a managed Windows Forms control (Mono has no
    /// ActiveX host).
    /// </summary>
    public class AxctlGauge : ZonedGaugeControl, renveBex._ctlGauge
    {
        public AxctlGauge() : base(true) { f.Border = true; }

        /// <summary>0 draws no frame around the gauge; any other value draws one.</summary>
        public short border { get { return (short)(f.Border ? 1 : 0); } set { f.Border = value != 0; Invalidate(); } }
    }
}
