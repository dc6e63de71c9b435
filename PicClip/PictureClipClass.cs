/*
 * Each extern method here has no managed body: it is marked InternalCall with runtime code type,
 * so the runtime forwards the call to the underlying COM object. DPicClipEvents is named as the
 * source interface for outgoing events. Property accessors appear as let_, get_ and set_ methods,
 * each found by its DispId.
 */
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace PicClip
{
	/// <summary>
	/// The Guid is the class ID used when the object is created, and the Licensed flag means
	/// creation may need a license.
	/// </summary>
	[ComImport]
	[ComSourceInterfaces("PicClip.DPicClipEvents\0\0")]
	[Guid("27395F85-0C0C-101B-A3C9-08002B2F49FB")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
	[DefaultMember("_Picture")]
	public class PictureClipClass : IPicClip, PictureClip, DPicClipEvents_Event
	{
		/// <summary>
		/// DispId 0 is the dispatch default member, matching the DefaultMember attribute.
		/// </summary>
		[DispId(0)]
		[SpecialName]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		public virtual extern void let__Picture([MarshalAs(UnmanagedType.Interface)][In][ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPicture);

		[DispId(14)]
		[SpecialName]
		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		public virtual extern void let_Clip([MarshalAs(UnmanagedType.Interface)][In][ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);

		[DispId(1)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		public virtual extern void let_Picture([MarshalAs(UnmanagedType.Interface)][In][ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);

		/// <summary>
		/// DispId -552 is the standard about-box dispatch ID, and PreserveSig keeps a failing
		/// HRESULT from becoming an exception.
		/// </summary>
		[DispId(-552)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig, MethodCodeType=MethodCodeType.Runtime)]
		public virtual extern void AboutBox();

		/// <summary>
		/// Three accessors share DispId 15 as one indexed property, each taking a short cell index.
		/// </summary>
		[DispId(15)]
		[SpecialName]
		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[return: ComAliasName("stdole.IPictureDisp")]
		public virtual extern stdole.IPictureDisp get_GraphicCell([In] short sIndex);

		[DispId(15)]
		[SpecialName]
		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		public virtual extern void let_GraphicCell([In] short sIndex, [MarshalAs(UnmanagedType.Interface)][In][ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);

		/// <summary>
		/// set_ maps to a by-reference property put, while let_ maps to an ordinary property put.
		/// </summary>
		[DispId(15)]
		[SpecialName]
		[TypeLibFunc(TypeLibFuncFlags.FNonBrowsable)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		public virtual extern void set_GraphicCell([In] short sIndex, [MarshalAs(UnmanagedType.Interface)][In][ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);
	}
}
