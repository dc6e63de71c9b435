/*
 * Wraps a COM event source and finds its connection point for the __ctlGauge interface by GUID;
 * the constructor only stores the source, so Init must run before the connection point or helper
 * list is used.
 */
namespace melvoLio
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class __ctlGauge_EventProvider : __ctlGauge_Event, IDisposable
    {
        private ArrayList m_aEventSinkHelpers = null;
        private IConnectionPoint m_ConnectionPoint = null;
        private IConnectionPointContainer m_ConnectionPointContainer = null;

        private void Init()
        {
            IConnectionPoint connectionPoint;
            Guid eventInterfaceId = typeof(__ctlGauge).GUID;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public __ctlGauge_EventProvider(object eventSource)
        {
            // The cast throws InvalidCastException when the source does not implement
            // IConnectionPointContainer.
            this.m_ConnectionPointContainer = (IConnectionPointContainer)eventSource;
        }

        public void Dispose()
        {
            this.Finalize();
            // Stops the garbage collector from running Finalize again after the explicit call.
            GC.SuppressFinalize(this);
        }
    }
}
