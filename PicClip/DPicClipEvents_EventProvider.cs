/*
 * Connects to COM events raised by an event source. The constructor stores the source as a
 * connection point container. Init then asks that container for the connection point keyed by the
 * DPicClipEvents interface GUID, keeps it, and starts an empty list for sink helpers. Init depends
 * on the container, so it can only run after construction.
 */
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
            UCOMIConnectionPoint connectionPoint = null;
            // The GUID goes into a local because FindConnectionPoint takes it by ref, and a
            // property value cannot be passed that way.
            Guid eventInterfaceId = typeof(DPicClipEvents).GUID;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Throws InvalidCastException unless eventSource supports connection points. The point
        /// itself is looked up later, in Init.
        /// </summary>
        public DPicClipEvents_EventProvider(object eventSource)
        {
            this.m_ConnectionPointContainer = (UCOMIConnectionPointContainer)eventSource;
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
