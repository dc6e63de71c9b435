/*
 * Declares the COM side of the gauge control: the dual interface _ctlGauge with drawGauge and
 * setValue, the coclass ctlGaugeClass that implements it, and a sink helper for the empty source
 * interface __ctlGauge. Calls reach the control by the DispIds, which match between interface and
 * class.
 */
namespace mireRio {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __ctlGauge_SinkHelper : __ctlGauge
    {
        public int m_dwCookie;

        internal __ctlGauge_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
    
    [ComImport]
    [Guid("7155E63D-FBB5-44F6-915E-EF2871A5118E")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _ctlGauge {
        
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void drawGauge();
        
        /// <summary>
        /// value is passed [In, Out] by reference, so the control may change the caller's variable.
        /// </summary>
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setValue([In, Out] ref double value);
    }
    
    /// <summary>
    /// ComSourceInterfaces takes a null-separated list that ends in a double null; here it names
    /// only __ctlGauge.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("mireRio.__ctlGauge\0\0")]
    [ComImport]
    [Guid("46B6FE0E-0396-4F56-B6F5-30907069B3C1")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    public class ctlGaugeClass : _ctlGauge, ctlGauge, __ctlGauge_Event {
        
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void drawGauge();
        
        /// <summary>
        /// Keeps the same DispId as _ctlGauge.setValue, which dispatch calls resolve by.
        /// </summary>
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setValue([In, Out] ref double value);
    }
}
