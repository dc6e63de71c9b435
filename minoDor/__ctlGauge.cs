namespace minoDor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's source interface; it declares no event that the program handles.
    /// </summary>
    [ComImport, Guid("FA559147-0BFB-46D8-B764-D26101471854"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGauge
    {
    }

    [ComEventInterface(typeof(__ctlGauge), typeof(__ctlGauge_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGauge_Event
    {
    }

    /// <summary>
    /// Coclass interface: the dispatch interface and its events together; the Guid is _ctlGauge's.
    /// </summary>
    [ComImport, Guid("AC43519D-1CA5-43E8-9750-0FF74AC2A3F3"), CoClass(typeof(ctlGaugeClass))]
    public interface ctlGauge : _ctlGauge, __ctlGauge_Event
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
