/*
 * COM-visible audio/video feature options; Null (0) differs from None (1).
 */
using System.Runtime.InteropServices;

namespace DordeTo
{
	[ComVisible(true)]
	public enum AudioVideoFeatures
	{
	    Null = 0,
	    None = 1,
	    Audio = 2,
	    Video = 3,
	    AudioVideo = 4
	}
}
