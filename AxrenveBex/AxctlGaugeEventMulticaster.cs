/*
 * Implements the __ctlGauge interface and keeps the AxctlGauge given at construction.
 */
using System.Runtime.InteropServices;

namespace AxrenveBex
{
	/// <summary>
	/// COM clients see only the implemented interface, not a generated class interface.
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
