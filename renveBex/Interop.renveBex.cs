/*
 * Declares the managed COM interop surface for a gauge control: the dual interface _ctlGauge, the
 * coclass ctlGaugeClass whose extern methods the runtime forwards to the COM object, and the
 * plumbing for the control's event connection point. Values cross the boundary by reference as
 * VARIANTs, BSTRs, booleans or doubles. For events, __ctlGauge_EventProvider takes the control as
 * an IConnectionPointContainer and, once Init has run, holds the connection point for __ctlGauge
 * plus a list meant for sink helpers.
 */
namespace renveBex {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;

    /// <summary>
    /// FDual makes the interface callable both through its vtable and through IDispatch by DispId,
    /// and FHidden keeps it out of type-library browsers.
    /// </summary>
    [ComImport()]
    [Guid("50C125C9-0D7A-4805-A983-8D1477E0E760")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _ctlGauge {
        /// <summary>
        /// Every argument is an [In][Out] ref VARIANT, so the control sees the caller's values and
        /// may write back into them; C# callers must pass assignable object variables, not
        /// literals.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        void drawGauge([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object minValue, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object maxValue, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object unitOfMeasure);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809377)]
        void setNeedleValue([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object value);
        /// <summary>
        /// The four region-colour calls take a ref bool flag, so a bool variable is required even
        /// when only reading the caller's choice.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809380)]
        void drawUpperRedRegionColor([In] [Out] ref bool value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809381)]
        void drawLowerRedRegionColor([In] [Out] ref bool value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809382)]
        void drawGreenRegionColor([In] [Out] ref bool value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809383)]
        void drawYellowRegionColor([In] [Out] ref bool value);
        /// <summary>
        /// Region bounds are ref double, while the gauge minimum and maximum below are ref object
        /// VARIANTs, so callers need a double variable here and may pass any boxed value there.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809384)]
        void setGreenRegionMaximum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809385)]
        void setGreenRegionMinimum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809386)]
        void setYellowRegionMaximum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809387)]
        void setYellowRegionMinimum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809388)]
        void setUpperRedRegionMinimum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809389)]
        void setLowerRedRegionMaximum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809390)]
        void setGaugeMinimum([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809391)]
        void setGaugeMaximum([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object value);
        /// <summary>
        /// The string is marshalled as a BSTR and, being ref, may come back replaced by the
        /// control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809392)]
        void setUnitOfMeasure([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809393)]
        void showGaugeType([In] [Out] ref bool show);
        /// <summary>
        /// The VARIANT result arrives as a boxed object, so the caller must check or cast its
        /// runtime type before using it as a number.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809394)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object getGaugeValue();
        /// <summary>
        /// This takes the bounds as VARIANTs, unlike setGreenRegionMinimum and
        /// setGreenRegionMaximum, which take doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809395)]
        void setGreenRegion([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object minValue, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object maxValue);
    }

    /// <summary>
    /// ClassInterfaceType.None means COM sees this sink only through the interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __ctlGauge_SinkHelper : __ctlGauge {
        public int m_dwCookie;
        /// <summary>
        /// The internal constructor lets only code in this assembly create sink helpers, each with
        /// its cookie starting at zero.
        /// </summary>
        internal __ctlGauge_SinkHelper() {
            m_dwCookie = 0;
        }
    }

    internal sealed partial class __ctlGauge_EventProvider : __ctlGauge_Event, IDisposable {
        /// <summary>
        /// Set from the constructor's cast and used by Init to find the connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null until Init succeeds; a non-null list therefore implies m_ConnectionPoint has been
        /// assigned.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Assigned only after FindConnectionPoint returns, so a failed lookup leaves it unchanged.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the control's event connection point. A failed lookup comes back as a
        /// COMException, and m_aEventSinkHelpers then stays null.
        /// </summary>
        private void Init() {
            IConnectionPoint connectionPoint = null;
            // The interface's Guid attribute supplies the IID; it is copied into a local because
            // FindConnectionPoint takes it by ref.
            Guid eventInterfaceId = typeof(__ctlGauge).GUID;
            m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // Created last so the list exists only when the lookup before it did not throw.
            m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// The cast throws InvalidCastException if the source object is not a connection point
        /// container; no lookup happens here, that waits for Init.
        /// </summary>
        public __ctlGauge_EventProvider(object eventSource) {
            m_ConnectionPointContainer = (IConnectionPointContainer)eventSource;
        }
        public void Dispose() {
            // Finalization work runs now, and SuppressFinalize then stops the garbage collector
            // from running it a second time.
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Because the class is ComImport, this Guid is the CLSID that a C# new uses to create the
    /// underlying COM object.
    /// </summary>
    [Guid("5C4680E4-DA1B-4A0C-9FFE-81A34D5F8DE7")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [ComSourceInterfaces("renveBex.__ctlGauge\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class ctlGaugeClass : _ctlGauge, ctlGauge, __ctlGauge_Event {
        /// <summary>
        /// Each method here carries the same DispId as its counterpart in _ctlGauge, which keeps
        /// dispatch calls through either type on the same member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        public virtual extern void drawGauge([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object minValue, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object maxValue, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object unitOfMeasure);
        [DispId(1610809377)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setNeedleValue([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809380)]
        public virtual extern void drawUpperRedRegionColor([In] [Out] ref bool value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809381)]
        public virtual extern void drawLowerRedRegionColor([In] [Out] ref bool value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809382)]
        public virtual extern void drawGreenRegionColor([In] [Out] ref bool value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809383)]
        public virtual extern void drawYellowRegionColor([In] [Out] ref bool value);
        [DispId(1610809384)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setGreenRegionMaximum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809385)]
        public virtual extern void setGreenRegionMinimum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809386)]
        public virtual extern void setYellowRegionMaximum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809387)]
        public virtual extern void setYellowRegionMinimum([In] [Out] ref double value);
        [DispId(1610809388)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setUpperRedRegionMinimum([In] [Out] ref double value);
        [DispId(1610809389)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setLowerRedRegionMaximum([In] [Out] ref double value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809390)]
        public virtual extern void setGaugeMinimum([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809391)]
        public virtual extern void setGaugeMaximum([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809392)]
        public virtual extern void setUnitOfMeasure([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809393)]
        public virtual extern void showGaugeType([In] [Out] ref bool show);
        [DispId(1610809394)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object getGaugeValue();
        [DispId(1610809395)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setGreenRegion([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object minValue, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object maxValue);
    }
}
