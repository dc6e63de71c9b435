/*
 * Runtime-callable class for the COM graph control with the given Guid: creating an instance
 * activates the native control, and its extern methods forward calls using the same DispIds as
 * _ctlGraph. ComSourceInterfaces names __ctlGraph as the interface that raises events.
 */
namespace solsaLio
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("solsaLio.__ctlGraph\0\0"), TypeLibType(TypeLibTypeFlags.FControl), ComImport, Guid("FD077E05-A9D5-497C-BA74-D8453F442DA9")]
    public class ctlGraphClass : _ctlGraph, ctlGraph, __ctlGraph_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030020)]
        public virtual extern void plotValues([In, Out] ref Array dataArray);
        [DispId(0x60030022), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void setOptions();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030024)]
        public virtual extern void drawGuideLines();
        [DispId(0x60030025), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object giveMeValues([In, Out] ref short index);
    }
}
