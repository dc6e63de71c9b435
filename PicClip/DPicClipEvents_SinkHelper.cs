/*
 * Sealed sink class implementing DPicClipEvents, with a public m_dwCookie field that the internal
 * constructor sets to zero.
 */
using System.Runtime.InteropServices;
namespace PicClip
{
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class DPicClipEvents_SinkHelper : DPicClipEvents
	{
		public int m_dwCookie;

		internal DPicClipEvents_SinkHelper()
		{
			m_dwCookie = 0;
		}
	}
}
