namespace dalteroGauge7
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's source interface; it declares no event that the program handles.
    /// </summary>
    [ComImport, Guid("4A35E6D8-0885-40F6-AA09-374BDB4DCD19"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGauge
    {
    }

    [ComEventInterface(typeof(__ctlGauge), typeof(__ctlGauge_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGauge_Event
    {
    }

    internal sealed partial class __ctlGauge_EventProvider
    {
        /// <summary>
        /// The source interface has no events, so no sink is ever advised: only the connection
        /// point is released.
        /// </summary>
        public void Finalize()
        {
            if (m_ConnectionPoint != null)
            {
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
            }
        }
    }
}
