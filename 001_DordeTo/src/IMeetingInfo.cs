/*
 * Holds every setting of one meeting as read and written through COM. In the example client it
 * comes from DimDim.GetMeetingDefaults, is changed by the caller, and is then passed to
 * ScheduleMeeting and EditMeeting, which return a new IMeetingInfo that carries the ScheduleId.
 * Most switches use NullableBool, whose zero value is Null, so a setting left untouched stays
 * unset rather than false.
 */
using System;
using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// The settings of a meeting
	/// </summary>
	[ComVisible(true)]
	public interface IMeetingInfo
	{
        string ScheduleId { get; set; }
        string RoomName { get; set; }
        string MeetingName { get; set; }
        string Agenda { get; set; }
        string InternationalTollNumber { get; set; }
        bool ScheduleStatus { get; set; }
        DateTime Start { get; set; }
        /// <summary>
        /// Paired with Recurrance. The example sets it 28 days after Start, together with a weekly
        /// recurrence.
        /// </summary>
        DateTime EndRecurrence { get; set; }
        TimeSpan Duration { get; set; }
        int MeetingLenMinutes { get; set; }
        MeetingRecurrance Recurrance { get; set; }
        /// <summary>
        /// Get-only, so the attendee set can't be replaced through this interface.
        /// </summary>
        IMeetingAttendees Attendees { get; }
        string AttendeeKey { get; set; }
        string AttendeePhonePassCode { get; set; }
        string ModeratorPhonePassCode { get; set; }
        /// <summary>
        /// default(NullableBool) is Null because it is 0, and False is 2, so a flag that was never
        /// assigned is distinguishable from an explicit false.
        /// </summary>
        NullableBool JoinEmailRequired { get; set; }
        NullableBool JoinEmailValidationRequired { get; set; }
        int MaxParticipants { get; set; }
        AudioVideoFeatures AudioVideo { get; set; }
        NullableBool AutoAssignMikeOnJoin { get; set; }
        NullableBool AutoHandsFreeOnAVLoad { get; set; }
        NullableBool AssistantEnabled { get; set; }
        NullableBool CoBrowserEnabled { get; set; }
        NullableBool DocumentSharingEnabled { get; set; }
        NullableBool LobbyEnabled { get; set; }
        NullableBool PublicChatEnabled { get; set; }
        NullableBool ParticipantListEnabled { get; set; }
        NullableBool PrivateChatEnabled { get; set; }
        NullableBool RecordingEnabled { get; set; }
        NullableBool ScreenShareEnabled { get; set; }
        NullableBool WhiteboardEnabled { get; set; }
	}
}
