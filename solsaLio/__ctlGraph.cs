namespace solsaLio
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's source interface; it declares no event that the program handles.
    /// </summary>
    [ComImport, Guid("9068F164-24FE-4355-8F21-788C4149F0A0"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGraph
    {
    }

    [ComEventInterface(typeof(__ctlGraph), typeof(__ctlGraph_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ctlGraph_Event
    {
    }

    /// <summary>
    /// Coclass interface: the dispatch interface and its events together; the Guid is _ctlGraph's.
    /// </summary>
    [ComImport, Guid("692F71AC-EFEB-4D51-9185-55DC886B4C47"), CoClass(typeof(ctlGraphClass))]
    public interface ctlGraph : _ctlGraph, __ctlGraph_Event
    {
    }

    internal sealed partial class __ctlGraph_EventProvider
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
