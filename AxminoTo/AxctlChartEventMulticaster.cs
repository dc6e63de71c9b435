namespace AxminoTo
{
    /// <summary>
    /// COM sees only the implemented event interface, no class interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxctlChartEventMulticaster : minoTo.__ctlChart
    {
        private AxctlChart parent;
		
        public AxctlChartEventMulticaster(AxctlChart parent)
        {
            this.parent = parent;
        }
    }
}
