/*
 * Implements the minoTo.__ctlChart interface in an object that keeps a reference to the AxctlChart
 * passed to its constructor.
 */
namespace AxminoTo
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM clients see only the implemented __ctlChart interface, because no class interface is
    /// generated.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxctlChartEventMulticaster : minoTo.__ctlChart
    {
        private AxctlChart parent;

        public AxctlChartEventMulticaster(AxctlChart parent)
        {
            this.parent = parent;
        }
    }
}
