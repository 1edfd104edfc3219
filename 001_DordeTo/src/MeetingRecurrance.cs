using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// How often a meeting recurs
	/// </summary>
	[ComVisible(true)]
	public enum MeetingRecurrance
	{
        None = 0,
        Daily = 1,
        Weekly = 2,
        Monthly = 3
	}
}
