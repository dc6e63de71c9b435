/*
 * Declares the managed view of a COM object's dual interface. Through it, callers assign the
 * default picture, the Picture and Clip pictures and indexed graphic cells, read a cell back, or
 * show an about box. The runtime forwards every member to COM. Declaration order therefore fixes
 * each member's vtable slot and must not change, while DispIds serve late-bound IDispatch calls.
 */
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace PicClip
{
    /// <summary>
    /// FDual lets callers bind through either the vtable or IDispatch. FNonExtensible means the
    /// object exposes no members beyond these at run time.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("4d6cc9b0-df77-11cf-8e74-00a0c90f26f8")]
    [DefaultMember("_Picture")]
    [ComImport]
    public interface IPicClip
    {
        /// <summary>
        /// DispId 0 is the dispatch default value and matches the DefaultMember attribute. A
        /// late-bound assignment to the object itself therefore lands here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void let__Picture([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPicture);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(14)]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        void let_Clip([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPictureDisp);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1)]
        void let_Picture([In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPictureDisp);

        /// <summary>
        /// DispId -552 is the standard OLE about-box id. With PreserveSig and a void return, a
        /// failing HRESULT is not turned into an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-552)]
        void AboutBox();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        [DispId(15)]
        [return: ComAliasName("stdole.IPictureDisp")]
        [return: MarshalAs(UnmanagedType.Interface)]
        IPictureDisp get_GraphicCell([In] short sIndex);

        /// <summary>
        /// All three GraphicCell members share DispId 15. let_ is the COM property put, set_ is the
        /// put-by-reference form, and both take the cell index first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        [DispId(15)]
        void let_GraphicCell([In] short sIndex, [In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPictureDisp);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
        [DispId(15)]
        void set_GraphicCell([In] short sIndex, [In][MarshalAs(UnmanagedType.Interface)][ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPictureDisp);
    }
}
