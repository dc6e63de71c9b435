/*
 * Holds a COM event source as a connection-point container. Init looks up the connection point for
 * the __ctlGraph interface and starts an empty sink-helper list. The constructor only stores the
 * container, so Init must run before either field is used.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices.ComTypes;

namespace solsaLio
{
    internal sealed partial class __ctlGraph_EventProvider : __ctlGraph_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;

        private ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid eventInterfaceId = typeof(__ctlGraph).GUID;
            // The __ctlGraph type's GUID selects which connection point the container returns.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }

        public __ctlGraph_EventProvider(object eventSource)
        {
            // The cast throws InvalidCastException when eventSource is not a connection-point
            // container.
            m_ConnectionPointContainer = (IConnectionPointContainer)eventSource;
        }

        public void Dispose()
        {
            Finalize();
            // Finalize has already run, so suppressing stops the garbage collector from running it
            // again.
            GC.SuppressFinalize(this);
        }
    }
}
