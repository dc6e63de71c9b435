namespace minoDor {
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class __ctlGauge_EventProvider : IDisposable, __ctlGauge_Event {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;
        
        private void Init() {
            IConnectionPoint connectionPoint = null;
            // The GUID names the event interface whose connection point is requested.
            Guid eventInterfaceId = typeof(__ctlGauge).GUID;
            m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // The sink list is created only after the lookup succeeds, so a failed lookup leaves
            // it unset.
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        ///A constructor used when the event provider was created by the type that
        ///fires the events
        ///</summary>
        public __ctlGauge_EventProvider(object eventSource) {
            // The cast throws InvalidCastException when the object is not a connection point
            // container, so a wrong instance fails here, not later in Init.
            m_ConnectionPointContainer = (IConnectionPointContainer)eventSource;
        }
        
        public void Dispose() {
            this.Finalize();
            // Cleanup already ran above, so the finalizer is suppressed to keep it from running
            // twice.
            GC.SuppressFinalize(this);
        }
    }
}
