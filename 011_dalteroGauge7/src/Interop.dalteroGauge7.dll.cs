namespace dalteroGauge7
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class __ctlGauge_EventProvider : __ctlGauge_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            IConnectionPoint point = null;
            Guid guid = new Guid(new byte[] { 
                0xd8, 230, 0x35, 0x4a, 0x85, 8, 0xf6, 0x40, 0xaa, 9,
                0x37, 0x4b, 0xdb, 0x4d, 0xcd, 0x19
             });
            // The GUID names the event interface to find; a failing HRESULT surfaces as an
            // exception.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public __ctlGauge_EventProvider(object a)
        {
            // The cast throws InvalidCastException when the object does not implement
            // IConnectionPointContainer.
            this.m_ConnectionPointContainer = (IConnectionPointContainer)a;
        }

        public void Dispose()
        {
            this.Finalize();
            // Cleanup already ran above, so finalization must not repeat it.
            GC.SuppressFinalize(this);
        }
    }
}
