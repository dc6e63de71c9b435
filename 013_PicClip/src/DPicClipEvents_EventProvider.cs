using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace PicClip
{
    internal sealed partial class DPicClipEvents_EventProvider : DPicClipEvents_Event, IDisposable
    {
        #region ctor/dtor
        private void Init()
        {
            UCOMIConnectionPoint cp = null;
            Guid g = new Guid(new byte[] { 0x87, 0x5F, 0x39, 0x27, 0xC, 0xC, 0x1B, 0x10, 0xA3, 0xC9, 0x8, 0x0, 0x2B, 0x2F, 0x49, 0xFB });
            // Throws COMException if the container has no connection point for this event
            // interface.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out cp);
            this.m_ConnectionPoint = (UCOMIConnectionPoint)cp;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Throws InvalidCastException unless container supports connection points. The point
        /// itself is looked up later, in Init.
        /// </summary>
        public DPicClipEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }

        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        } 
        #endregion

        #region private data members
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private UCOMIConnectionPoint m_ConnectionPoint;
        #endregion
    }
}
