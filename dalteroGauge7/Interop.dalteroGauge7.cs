/*
 * Wraps a COM event source as a connection point container, then looks up the connection point for
 * the gauge's event interface and keeps a list for sink helpers.
 */
namespace dalteroGauge7
{
    using System;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class __ctlGauge_EventProvider : __ctlGauge_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid eventInterfaceId = typeof(__ctlGauge).GUID;
            // The GUID is passed by reference as the COM signature requires.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public __ctlGauge_EventProvider(object eventSource)
        {
            // The cast throws InvalidCastException if the source lacks IConnectionPointContainer.
            this.m_ConnectionPointContainer = (IConnectionPointContainer)eventSource;
        }

        public void Dispose()
        {
            this.Finalize();
            // Suppressing finalization stops the garbage collector from running Finalize again.
            GC.SuppressFinalize(this);
        }
    }
}
