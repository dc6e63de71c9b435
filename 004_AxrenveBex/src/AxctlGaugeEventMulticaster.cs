using System.Runtime.CompilerServices;
using Microsoft.Win32;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using AxHost = System.Windows.Forms.AxHost;
using COMException = System.Runtime.InteropServices.COMException;


namespace AxrenveBex
{
	/// <summary>
	/// COM sees only the implemented __ctlGauge event interface; no class interface is generated.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxctlGaugeEventMulticaster: renveBex.__ctlGauge
	{
		private AxctlGauge parent;
		public AxctlGaugeEventMulticaster(AxctlGauge parent) {
			this.parent = parent;
		}
	}
}
