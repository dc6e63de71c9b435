#pragma warning disable 1591

namespace minoTo
{
    internal sealed partial class __ctlChart_EventProvider : __ctlChart_Event, System.IDisposable
    {
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Interface ID of __ctlChart_Event, used to find the control's matching connection
            // point.
            System.Guid IID__ctlChart_Event = new System.Guid(new byte[] {
                0x81, 0xF7, 0xB7, 0x24, 0x2E, 0x95, 0xF3, 0x46, 0x9E, 0xD1, 0x68, 0x49, 0x9B,
                0xFC, 0x4A, 0x52 });
            m_ConnectionPointContainer.FindConnectionPoint(ref IID__ctlChart_Event, out pCP);
            m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)pCP;


            m_aEventSinkHelpers = new System.Collections.ArrayList();
            return;
        }


        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;


        public __ctlChart_EventProvider(object pUnk)
        {
            // Throws InvalidCastException if pUnk lacks IConnectionPointContainer; a null pUnk
            // passes and fails later.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pUnk;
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
