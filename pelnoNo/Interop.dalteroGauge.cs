/*
 * Wraps a COM event source as a connection-point container; Init finds the connection point for
 * the __ctlGauge interface and starts an empty sink-helper list.
 */
namespace pelnoNo
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class __ctlGauge_EventProvider : __ctlGauge_Event, IDisposable
    {
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;
        private IConnectionPointContainer m_ConnectionPointContainer;

        public __ctlGauge_EventProvider(object eventSource)
        {
            // The cast throws InvalidCastException if the source is not a connection-point
            // container.
            this.m_ConnectionPointContainer = (IConnectionPointContainer) eventSource;
        }

        public void Dispose()
        {
            this.Finalize();
            // Suppressing finalization after the direct Finalize call keeps the collector from
            // repeating that cleanup.
            GC.SuppressFinalize(this);
        }

        private void Init()
        {
            IConnectionPoint connectionPoint;
            // This GUID selects which connection point the container returns.
            Guid eventInterfaceId = typeof(__ctlGauge).GUID;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }
    }
}
