/*
 * Named integer error codes under a fixed GUID, so COM sees a stable type identity; most values
 * run from 32000 to 32021 with gaps.
 */
using System.Runtime.InteropServices;
namespace PicClip
{
	[Guid("D9C1A720-E599-11CF-A8B0-00AA00A71809")]
	public enum ErrorConstants
	{
		picOutOfMemory = 7,
		/// <summary>
		/// Two names share 383, so a value of 383 cannot show which was meant, and ToString yields
		/// only one of them.
		/// </summary>
		picSetNotSupported = 383,
		picSetNotPermitted = 383,
		picGetNotSupported = 394,
		picInvalidPictureFormat = 32000,
		picDisplayContext = 32001,
		picMemDevContext = 32002,
		picBitmap = 32003,
		picSelBitmapObj = 32004,
		picIntPicStruct = 32005,
		picBadIndex = 32006,
		picNoPicSize = 32007,
		picBitmapsOnly = 32008,
		picBadClip = 32010,
		picGetObjFailed = 32012,
		picClipBounds = 32015,
		picCellTooSmall = 32016,
		picRowNotPositive = 32017,
		picColNotPositive = 32018,
		picStretchXNegative = 32019,
		picStretchYNegative = 32020,
		picNoPicture = 32021
	}
}
