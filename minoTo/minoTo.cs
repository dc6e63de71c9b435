/*
 * Declares the COM interop surface for a chart control: a dual interface with three methods
 * identified by DispId, a coclass whose extern members the runtime routes to the control, and a
 * hidden sink helper holding a cookie field for the event source interface.
 */
namespace minoTo
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __ctlChart_SinkHelper : __ctlChart
    {
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly can create the helper; the cookie starts at
        /// zero.
        /// </summary>
        internal __ctlChart_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }

    /// <summary>
    /// Dual and dispatchable, so callers can use either the vtable or IDispatch with these DispIds.
    /// </summary>
    [Guid("3F5AEA37-F56F-4955-8751-675FEA44A025"), ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _ctlChart
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010005)]
        void drawGraph();
        /// <summary>
        /// The argument travels as a VARIANT in both directions, so changes the control makes reach
        /// the caller's variable.
        /// </summary>
        [DispId(0x60010009), MethodImpl(MethodImplOptions.InternalCall)]
        void valuesArray([In, Out, MarshalAs(UnmanagedType.Struct)] ref object arrValues);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001000A)]
        void exportImage();
    }

    /// <summary>
    /// The source interface names are separated and ended by null characters, as this attribute's
    /// string form requires.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("735FDD01-9B57-4AAA-8F65-BD85AA0FE789"), ComSourceInterfaces("minoTo.__ctlChart\0\0"), TypeLibType(TypeLibTypeFlags.FControl)]
    [ComImport]
    public class ctlChartClass : _ctlChart, ctlChart, __ctlChart_Event
    {
        /// <summary>
        /// These DispIds match those on _ctlChart, so both routes reach the same control member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010005)]
        public virtual extern void drawGraph();
        /// <summary>
        /// This carries the same VARIANT marshalling as the interface declaration, so both call
        /// routes pass the value the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60010009)]
        public virtual extern void valuesArray([In, Out, MarshalAs(UnmanagedType.Struct)] ref object arrValues);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6001000A)]
        public virtual extern void exportImage();
    }
}
