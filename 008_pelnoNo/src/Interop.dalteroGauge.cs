namespace pelnoNo
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Security.Permissions;

    internal sealed partial class __ctlGauge_EventProvider : __ctlGauge_Event, IDisposable
    {
        // Fields
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;
        private IConnectionPointContainer m_ConnectionPointContainer;

        // Methods
        public __ctlGauge_EventProvider(object RCWFromScript)
        {
            // The cast fails with InvalidCastException when the object exposes no
            // IConnectionPointContainer, so construction fails early.
            this.m_ConnectionPointContainer = (IConnectionPointContainer) RCWFromScript;
        }

        public void Dispose()
        {
            this.Finalize();
            // Cleanup has already run, so the finalizer must not repeat it.
            GC.SuppressFinalize(this);
        }

        private void Init()
        {
            IConnectionPoint point;
            Guid gUID = new Guid(new byte[] { 0xb1, 0x26, 0x76, 0x84, 60, 130, 0x6a, 0x47, 0xba, 0x42, 0x4b, 0x7c, 0xfe, 0x4e, 0x15, 0x8c });
            // A failing HRESULT from the lookup surfaces as an exception, leaving the sink list
            // unset.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref gUID, out point);
            this.m_ConnectionPoint = (IConnectionPoint) point;
            this.m_aEventSinkHelpers = new ArrayList();
        }
    }
}
