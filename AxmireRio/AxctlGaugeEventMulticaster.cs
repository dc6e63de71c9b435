/*
 * Implements mireRio.__ctlGauge, holding the AxctlGauge given at construction.
 */
using System.Runtime.InteropServices;

namespace AxmireRio
{
	/// <summary>
	/// COM gets no generated class interface, only implemented interfaces.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxctlGaugeEventMulticaster : mireRio.__ctlGauge
	{
		private AxctlGauge parent;

		public AxctlGaugeEventMulticaster(AxctlGauge parent)
		{
			this.parent = parent;
		}
	}
}
