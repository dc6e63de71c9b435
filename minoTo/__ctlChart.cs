namespace minoTo
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's source interface; it declares no event that the program handles.
    /// </summary>
    [ComImport, Guid("24B7F781-952E-46F3-9ED1-68499BFC4A52"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlChart
    {
    }

    [ComEventInterface(typeof(__ctlChart), typeof(__ctlChart_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlChart_Event
    {
    }

    /// <summary>
    /// Coclass interface: the dispatch interface and its events together; the Guid is _ctlChart's.
    /// </summary>
    [ComImport, Guid("3F5AEA37-F56F-4955-8751-675FEA44A025"), CoClass(typeof(ctlChartClass))]
    public interface ctlChart : _ctlChart, __ctlChart_Event
    {
    }

    internal sealed partial class __ctlChart_EventProvider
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
