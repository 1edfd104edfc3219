/*
 * Declares a COM-visible contract for a connection to a conferencing server. It covers setup by
 * host and port, login and logout, and starting or joining meeting sessions. It also covers
 * scheduling, editing, fetching, starting and deleting meetings identified by room and schedule
 * id.
 */
using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A connection to a conferencing server
	/// </summary>
	[ComVisible(true)]
	public interface IConferencing
	{
        string Host { get; }
        int Port { get; }
        string Group { get; }
        string Account { get; }
        string Password { get; }
        string Url { get; }
        void Init(string host, int port);
        uint Login(string user, string pass, string group);
        void Logout();
        IMeetingSession Start(string room);
        IMeetingSession Join(string group, string user, string room, string displayName);
        IMeetingInfo GetMeetingDefaults(string room);
        string GetRoomList();
        IMeetingInfo ScheduleMeeting(IMeetingInfo options);
        IMeetingInfo EditMeeting(IMeetingInfo options);
        IMeetingInfo GetMeeting(string room, string scheduleId);
        IMeetingInfo StartMeeting(string room, string scheduleId);
        void DeleteMeeting(string room, string scheduleId);
	}
}
