/*
 * Sink object that implements the control's event interface __ctlGraph and holds one integer
 * cookie.
 */
namespace solsaLio
{
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __ctlGraph_SinkHelper : __ctlGraph
    {
        public int m_dwCookie;

        internal __ctlGraph_SinkHelper()
        {
            // The cookie starts at zero.
            this.m_dwCookie = 0;
        }
    }
}
