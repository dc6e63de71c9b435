#pragma warning disable 1591

namespace minoTo
{
    internal sealed partial class __ctlChart_EventProvider : __ctlChart_Event, System.IDisposable
    {
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            // Interface ID of the source interface __ctlChart, used to find the control's matching
            // connection point.
            System.Guid eventInterfaceId = typeof(__ctlChart).GUID;
            m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        public __ctlChart_EventProvider(object eventSource)
        {
            // Throws InvalidCastException if eventSource lacks IConnectionPointContainer; a null
            // eventSource passes and fails later.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)eventSource;
        }

        public void Dispose()
        {
            // Cleanup runs before SuppressFinalize, so if it throws, the finalizer stays queued.
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
}

#pragma warning restore 1591
