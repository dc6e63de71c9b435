namespace renveBex
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's source interface; it declares no event that the program handles.
    /// </summary>
    [ComImport, Guid("DBAC1D5F-34A6-4A35-A18B-D15EE64901DE"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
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
    [ComImport, Guid("50C125C9-0D7A-4805-A983-8D1477E0E760"), CoClass(typeof(ctlGaugeClass))]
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
