using System.Runtime.InteropServices;

namespace PicClip
{
	/// <summary>
	/// The control's source interface; it declares no event that the program handles.
	/// </summary>
	[ComImport]
	[Guid("27395F87-0C0C-101B-A3C9-08002B2F49FB")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface DPicClipEvents
	{
	}

	[ComEventInterface(typeof(DPicClipEvents), typeof(DPicClipEvents_EventProvider))]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface DPicClipEvents_Event
	{
	}

	/// <summary>
	/// Coclass interface: IPicClip and its events together; the Guid is IPicClip's.
	/// </summary>
	[ComImport]
	[Guid("4d6cc9b0-df77-11cf-8e74-00a0c90f26f8")]
	[CoClass(typeof(PictureClipClass))]
	public interface PictureClip : IPicClip, DPicClipEvents_Event
	{
	}

	internal sealed partial class DPicClipEvents_EventProvider
	{
		/// <summary>
		/// The source interface has no events, so no sink is ever advised: only the connection
		/// point is released.
		/// </summary>
		public void Finalize()
		{
			if (this.m_ConnectionPoint != null)
			{
				Marshal.ReleaseComObject(this.m_ConnectionPoint);
				this.m_ConnectionPoint = null;
			}
		}
	}
}
