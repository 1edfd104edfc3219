using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A running meeting as seen by one user
	/// </summary>
	[ComVisible(true)]
	public interface IMeetingSession
	{
        string JoinUrl { get; }
        string Phone { get; }
        string TollFree { get; }
        string AttendeePassCode { get; }
        string ModeratorPassCode { get; }
	}
}
