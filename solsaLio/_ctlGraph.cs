/*
 * Declares the graph control's dual COM interface, in which each method is matched to the native
 * control by its DispId.
 */
namespace solsaLio
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("692F71AC-EFEB-4D51-9185-55DC886B4C47"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _ctlGraph
    {
        [DispId(0x60030020), MethodImpl(MethodImplOptions.InternalCall)]
        void plotValues([In, Out] ref Array dataArray);
        [DispId(0x60030022), MethodImpl(MethodImplOptions.InternalCall)]
        void setOptions();
        [DispId(0x60030024), MethodImpl(MethodImplOptions.InternalCall)]
        void drawGuideLines();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030025)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object giveMeValues([In, Out] ref short index);
    }
}
