namespace melvoLio
{
    using System;
    using System.Runtime.InteropServices;

    internal sealed partial class __ctlGauge_EventProvider : __ctlGauge_Event, IDisposable
    {
        private System.Collections.ArrayList m_aEventSinkHelpers = null;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint = null;
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer = null;

        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint point;
            System.Guid riid = new System.Guid(new byte[] {
                0xad, 220, 0xda, 0x49, 0xe1, 0x3d, 0x37, 0x47, 0xb7, 0x3f, 180, 0x58, 90, 0x18, 0xb5, 0x39
             });
            // Fails with an exception if the component exposes no connection point for this
            // interface.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out point);
            this.m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)point;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public __ctlGauge_EventProvider(object RCW)
        {
            // The cast throws if the object is not a connection point container; the connection
            // point itself is looked up later, in Init.
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCW;
        }

        public void Dispose()
        {
            // Suppressing finalization afterwards keeps this cleanup from running twice.
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
