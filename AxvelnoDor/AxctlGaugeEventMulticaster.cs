/*
 * Implements velnoDor.__ctlGauge on an object that keeps the AxctlGauge passed to its constructor.
 */
namespace AxvelnoDor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM clients reach this object only through the interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxctlGaugeEventMulticaster : velnoDor.__ctlGauge
    {
        private AxctlGauge parent;

        public AxctlGaugeEventMulticaster(AxctlGauge parent)
        {
            this.parent = parent;
        }
    }
}
