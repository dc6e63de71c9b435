namespace AxrenveBex
{
    /// <summary>
    /// The gauge as a managed Windows Forms control (Mono has no ActiveX host).
    /// </summary>
    public class AxctlGauge : System.Windows.Forms.Control
    {
    }
}
