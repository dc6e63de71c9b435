namespace minoDor {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections;

    internal sealed partial class __ctlGauge_EventProvider : System.IDisposable, __ctlGauge_Event {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint t = null;
            System.Guid g;
            byte[] buffer = new byte[16];
            buffer[0] = ((byte)(71));
            buffer[1] = ((byte)(145));
            buffer[2] = ((byte)(85));
            buffer[3] = ((byte)(250));
            buffer[4] = ((byte)(251));
            buffer[5] = ((byte)(11));
            buffer[6] = ((byte)(216));
            buffer[7] = ((byte)(70));
            buffer[8] = ((byte)(183));
            buffer[9] = ((byte)(100));
            buffer[10] = ((byte)(210));
            buffer[11] = ((byte)(97));
            buffer[12] = ((byte)(1));
            buffer[13] = ((byte)(71));
            buffer[14] = ((byte)(24));
            buffer[15] = ((byte)(84));
            // The Guid(byte[]) constructor needs exactly 16 bytes; the result names the event
            // interface whose connection point is requested.
            g = new System.Guid(buffer);
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out t);
            m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(t));
            // The sink list is created only after the lookup succeeds, so a failed lookup leaves
            // it unset.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        ///A constructor used when the event provider was created by the type that
        ///fires the events
        ///</summary>
        public __ctlGauge_EventProvider(object oInstanceWithEvents) {
            // The cast throws InvalidCastException when the object is not a connection point
            // container, so a wrong instance fails here, not later in Init.
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(oInstanceWithEvents));
        }
        
        public void Dispose() {
            this.Finalize();
            // Cleanup already ran above, so the finalizer is suppressed to keep it from running
            // twice.
            System.GC.SuppressFinalize(this);
        }
    }
}
