namespace AxminoTo
{
    /// <summary>
    /// The chart as a managed Windows Forms control (Mono has no ActiveX host).
    /// </summary>
    public class AxctlChart : System.Windows.Forms.Control
    {
    }
}
