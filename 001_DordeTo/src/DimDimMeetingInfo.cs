/*
 * Converts meeting settings to and from LitJson JsonData objects for a DimDim meeting request and
 * its reply. DimDimMeetingInfo keeps each setting in a field whose constructor value means "not
 * set": NullableBool.Null, AudioVideoFeatures.Null, -1, a null string, or a length of 0. The
 * static ToJson reads any IMeetingInfo and writes only the keys that are set. The static FromJson
 * builds a fresh DimDimMeetingInfo from a JsonData; for several settings it also accepts a
 * fallback key whose value is an array with a string in its first element. DimDimMeetingSession
 * reads join and phone details from a reply object each time a property is read, and
 * DimDimException pairs a reason with a message.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using LitJson;

namespace DordeTo
{
	/// <summary>
	/// Plain property bag behind IMeetingInfo. The two static methods do the JSON mapping, and
	/// ToJson accepts any IMeetingInfo, not only this class.
	/// </summary>
	public class DimDimMeetingInfo : IMeetingInfo
	{
        /// <summary>
        /// List of attendee addresses behind the IMeetingAttendees interface. Add stores duplicates
        /// and empty strings unchanged, and entries keep their insertion order, which is the order
        /// Value joins them in.
        /// </summary>
        private class DimDimAttendees : IMeetingAttendees, IEnumerable
        {
            /// <summary>
            /// Created in the constructor and never replaced, so Count, Value and the enumerator
            /// never see a null list.
            /// </summary>
            private List<string> m_Attendees;

            public int Count { get { return m_Attendees.Count; } }
            /// <summary>
            /// Joined with semicolons for the outgoing request, e.g. "a@x;b@y".
            /// </summary>
            public string Value { get { return String.Join(";", m_Attendees.ToArray()); } }

            public DimDimAttendees()
            {
                m_Attendees = new List<string>();
            }

            public void Add(string email)
            {
                m_Attendees.Add(email);
            }

            public void Remove(string email)
            {
                // List.Remove drops only the first matching entry, compared case-sensitively; an
                // address added twice stays once, and an absent address is ignored.
                m_Attendees.Remove(email);
            }

            public void Clear()
            {
                m_Attendees.Clear();
            }

            /// <summary>
            /// Hands out the list's own enumerator, so changing the attendees while a foreach runs
            /// over them makes the next step throw.
            /// </summary>
            public IEnumerator GetEnumerator()
            {
                return m_Attendees.GetEnumerator();
            }
        }

        /// <summary>
        /// Exposed only through the read-only Attendees property, so callers change the list in
        /// place rather than swap it. FromJson clears it before it loads attendees.
        /// </summary>
        private DimDimAttendees m_Attendees;

        private string m_ScheduleId;
        private string m_RoomName;
        private string m_MeetingName;
        private string m_Agenda;
        private string m_InternationalTollNumber;

        private bool m_ScheduleStatus;
        private DateTime m_Start;
        private DateTime m_EndRecurrence;
        private TimeSpan m_Duration;
        /// <summary>
        /// A value of 0 means "use Duration instead"; ToJson checks this field first.
        /// </summary>
        private int m_MeetingLenMinutes;
        private MeetingRecurrance m_Recurrance;

        private string m_AttendeeKey;
        private string m_AttendeePhonePassCode;
        private string m_ModeratorPhonePassCode;
        /// <summary>
        /// The NullableBool fields have three states. Null leaves the key out of ToJson's output,
        /// so the server's own setting applies.
        /// </summary>
        private NullableBool m_JoinEmailRequired;
        private NullableBool m_JoinEmailValidationRequired;
        /// <summary>
        /// -1 means unset. ToJson writes any value of 0 or more, so 0 is sent as a real limit.
        /// </summary>
        private int m_MaxParticipants;

        /// <summary>
        /// AudioVideoFeatures.Null is the unset state. None is a real choice that ToJson sends as
        /// "none".
        /// </summary>
        private AudioVideoFeatures m_AudioVideo;
        private NullableBool m_AutoAssignMikeOnJoin;
        private NullableBool m_AutoHandsFreeOnAVLoad;
        private NullableBool m_AssistantEnabled;
        private NullableBool m_CoBrowserEnabled;
        private NullableBool m_DocumentSharingEnabled;
        private NullableBool m_LobbyEnabled;
        private NullableBool m_PublicChatEnabled;
        private NullableBool m_ParticipantListEnabled;
        private NullableBool m_PrivateChatEnabled;
        private NullableBool m_RecordingEnabled;
        private NullableBool m_ScreenShareEnabled;
        private NullableBool m_WhiteboardEnabled;

        /// <summary>
        /// Puts every optional setting into its unset state. String fields stay null, and Start and
        /// EndRecurrence stay at default(DateTime), which ToJson still formats and sends because
        /// the dates have no unset check.
        /// </summary>
        public DimDimMeetingInfo()
        {
            m_Attendees = new DimDimAttendees();
            m_ScheduleStatus = false;
            m_JoinEmailRequired = NullableBool.Null;
            m_JoinEmailValidationRequired = NullableBool.Null;
            m_MaxParticipants = -1;

            m_AudioVideo = AudioVideoFeatures.Null;
            m_AutoAssignMikeOnJoin = NullableBool.Null;
            m_AutoHandsFreeOnAVLoad = NullableBool.Null;
            m_AssistantEnabled = NullableBool.Null;
            m_CoBrowserEnabled = NullableBool.Null;
            m_DocumentSharingEnabled = NullableBool.Null;
            m_LobbyEnabled = NullableBool.Null;
            m_PublicChatEnabled = NullableBool.Null;
            m_ParticipantListEnabled = NullableBool.Null;
            m_PrivateChatEnabled = NullableBool.Null;
            m_RecordingEnabled = NullableBool.Null;
            m_ScreenShareEnabled = NullableBool.Null;
            m_WhiteboardEnabled = NullableBool.Null;

            m_MeetingLenMinutes = 0;
        }

        #region IMeetingInfo Members

        public string ScheduleId
        {
            get { return m_ScheduleId; }
            set { m_ScheduleId = value; }
        }

        public string RoomName
        {
            get { return m_RoomName; }
            set { m_RoomName = value; }
        }

        public string MeetingName
        {
            get { return m_MeetingName; }
            set { m_MeetingName = value; }
        }

        public string Agenda
        {
            get { return m_Agenda; }
            set { m_Agenda = value; }
        }

        public string InternationalTollNumber
        {
            get { return m_InternationalTollNumber; }
            set { m_InternationalTollNumber = value; }
        }

        /// <summary>
        /// Only FromJson sets this, from the reply's "scheduleStatus" key. ToJson does not send it.
        /// </summary>
        public bool ScheduleStatus
        {
            get { return m_ScheduleStatus; }
            set { m_ScheduleStatus = value; }
        }

        /// <summary>
        /// ToJson sends only the date, hour and minute of this value, and FromJson rebuilds it with
        /// zero seconds, so seconds and fractions are lost on a round trip.
        /// </summary>
        public DateTime Start
        {
            get { return m_Start; }
            set { m_Start = value; }
        }

        /// <summary>
        /// Only the calendar date goes out. FromJson sets the time to 23:59, so the last day counts
        /// in full.
        /// </summary>
        public DateTime EndRecurrence
        {
            get { return m_EndRecurrence; }
            set { m_EndRecurrence = value; }
        }

        /// <summary>
        /// ToJson uses this only when MeetingLenMinutes is 0, sending whole minutes with the
        /// fraction cut off.
        /// </summary>
        public TimeSpan Duration
        {
            get { return m_Duration; }
            set { m_Duration = value; }
        }

        public int MeetingLenMinutes
        {
            get { return m_MeetingLenMinutes; }
            set { m_MeetingLenMinutes = value; }
        }

        public MeetingRecurrance Recurrance
        {
            get { return m_Recurrance; }
            set { m_Recurrance = value; }
        }

        /// <summary>
        /// Returns the nested list itself, not a copy, so edits made through this property change
        /// what ToJson sends.
        /// </summary>
        public IMeetingAttendees Attendees
        {
            get { return m_Attendees; }
        }

        public string AttendeeKey
        {
            get { return m_AttendeeKey; }
            set { m_AttendeeKey = value; }
        }

        public string AttendeePhonePassCode
        {
            get { return m_AttendeePhonePassCode; }
            set { m_AttendeePhonePassCode = value; }
        }

        public string ModeratorPhonePassCode
        {
            get { return m_ModeratorPhonePassCode; }
            set { m_ModeratorPhonePassCode = value; }
        }

        public NullableBool JoinEmailRequired
        {
            get { return m_JoinEmailRequired; }
            set { m_JoinEmailRequired = value; }
        }

        public NullableBool JoinEmailValidationRequired
        {
            get { return m_JoinEmailValidationRequired; }
            set { m_JoinEmailValidationRequired = value; }
        }

        public int MaxParticipants
        {
            get { return m_MaxParticipants; }
            set { m_MaxParticipants = value; }
        }

        public AudioVideoFeatures AudioVideo
        {
            get { return m_AudioVideo; }
            set { m_AudioVideo = value; }
        }

        public NullableBool AutoAssignMikeOnJoin
        {
            get { return m_AutoAssignMikeOnJoin; }
            set { m_AutoAssignMikeOnJoin = value; }
        }

        public NullableBool AutoHandsFreeOnAVLoad
        {
            get { return m_AutoHandsFreeOnAVLoad; }
            set { m_AutoHandsFreeOnAVLoad = value; }
        }

        public NullableBool AssistantEnabled
        {
            get { return m_AssistantEnabled; }
            set { m_AssistantEnabled = value; }
        }

        public NullableBool CoBrowserEnabled
        {
            get { return m_CoBrowserEnabled; }
            set { m_CoBrowserEnabled = value; }
        }

        public NullableBool DocumentSharingEnabled
        {
            get { return m_DocumentSharingEnabled; }
            set { m_DocumentSharingEnabled = value; }
        }

        public NullableBool LobbyEnabled
        {
            get { return m_LobbyEnabled; }
            set { m_LobbyEnabled = value; }
        }

        public NullableBool PublicChatEnabled
        {
            get { return m_PublicChatEnabled; }
            set { m_PublicChatEnabled = value; }
        }

        public NullableBool ParticipantListEnabled
        {
            get { return m_ParticipantListEnabled; }
            set { m_ParticipantListEnabled = value; }
        }

        public NullableBool PrivateChatEnabled
        {
            get { return m_PrivateChatEnabled; }
            set { m_PrivateChatEnabled = value; }
        }

        public NullableBool RecordingEnabled
        {
            get { return m_RecordingEnabled; }
            set { m_RecordingEnabled = value; }
        }

        public NullableBool ScreenShareEnabled
        {
            get { return m_ScreenShareEnabled; }
            set { m_ScreenShareEnabled = value; }
        }

        public NullableBool WhiteboardEnabled
        {
            get { return m_WhiteboardEnabled; }
            set { m_WhiteboardEnabled = value; }
        }

        /// <summary>
        /// Builds the request object key by key. Strings and tri-state flags are added only when
        /// set, while startDate, startHour, startMinute, timeAMPM, endDate, meetingLengthMinutes
        /// and sendInvite are written every time. Key names must match what FromJson looks up, or a
        /// round trip loses the value.
        /// </summary>
        public static JsonData ToJson(IMeetingInfo options)
        {
            JsonData jsonOptions = new JsonData();

            // A null string leaves the key out, but an empty string is still sent.
            if (options.ScheduleId != null) // Ok with null
                jsonOptions["scheduleId"] = options.ScheduleId;

            if (options.RoomName != null) // Ok with null
                jsonOptions["roomName"] = options.RoomName;

            if (options.MeetingName != null) // Ok with null
                jsonOptions["meetingName"] = options.MeetingName;

            if (options.Agenda != null) // Ok with null
                jsonOptions["agenda"] = options.Agenda;

            if (options.InternationalTollNumber != null) // Ok with null
                jsonOptions["internationalTollNumber"] = options.InternationalTollNumber;

            // Full month name, day without a leading zero, a comma and a four-digit year. The
            // invariant culture keeps English month names on any machine, and FromJson parses this
            // with the same culture.
            jsonOptions["startDate"] = options.Start.ToString("MMMM d, yyyy", CultureInfo.InvariantCulture);
            
            // Converts 0 to 23 into a 12-hour hour plus AM or PM. Hour 0 goes out as 0 AM, not 12
            // AM; hour 9 gives 9 AM; hour 15 gives 3 PM.
            if (options.Start.Hour < 12)
            {
                jsonOptions["startHour"] = options.Start.Hour;
                jsonOptions["timeAMPM"]  = "AM";
            }
            else
            {
                // Noon stays 12 with PM. For hours 13 to 23, 12 is subtracted, so FromJson's rule
                // of adding 12 to PM hours below 12 gets the same hour back.
                if (options.Start.Hour == 12)
                    jsonOptions["startHour"] = options.Start.Hour;
                else
                    jsonOptions["startHour"] = options.Start.Hour - 12;

                jsonOptions["timeAMPM"] = "PM";
            }

            jsonOptions["startMinute"] = options.Start.Minute;

            // Written even when Recurrance is None, since the key has no unset check.
            jsonOptions["endDate"] = options.EndRecurrence.ToString("MMMM d, yyyy", CultureInfo.InvariantCulture);

            // An explicit MeetingLenMinutes wins over Duration. With it at 0 and Duration at 1
            // hour 30.9 minutes, the cast gives 90. The key is always written, so a value of 0 is
            // sent when neither is set.
            if (options.MeetingLenMinutes != 0)
                jsonOptions["meetingLengthMinutes"] = options.MeetingLenMinutes;
            else
                jsonOptions["meetingLengthMinutes"] = (int) options.Duration.TotalMinutes;

            // None leaves the key out. Any enum value that no case below handles also writes
            // nothing.
            if (options.Recurrance != MeetingRecurrance.None)
            {
                switch (options.Recurrance)
                {
                    case MeetingRecurrance.Daily: jsonOptions["meetingRecurrance"] = "DAILY"; break;
                    case MeetingRecurrance.Weekly: jsonOptions["meetingRecurrance"] = "WEEKLY"; break;
                    // Monthly is sent as "MON_DATE", and FromJson maps that string back to
                    // Monthly.
                    case MeetingRecurrance.Monthly: jsonOptions["meetingRecurrance"] = "MON_DATE"; break;
                }
            }

            // Attendees go out semicolon-separated, as FromJson splits them.
            if (options.Attendees.Count > 0)
                jsonOptions["attendees"] = options.Attendees.Value;

            if (options.AttendeeKey != null) // Ok with null
                jsonOptions["attendeeKey"] = options.AttendeeKey;

            if (options.AttendeePhonePassCode != null) // Ok with null
                jsonOptions["attendeePhonePassCode"] = options.AttendeePhonePassCode;

            if (options.ModeratorPhonePassCode != null) // Ok with null
                jsonOptions["moderatorPhonePassCode"] = options.ModeratorPhonePassCode;

            // True is sent as JSON true. Any state other than Null or True is sent as false.
            if (options.JoinEmailRequired != NullableBool.Null)
                jsonOptions["joinEmailRequired"] = (options.JoinEmailRequired == NullableBool.True);

            if (options.JoinEmailValidationRequired != NullableBool.Null)
                jsonOptions["joinEmailValidationRequired"] = (options.JoinEmailValidationRequired == NullableBool.True);

            if (options.MaxParticipants >= 0)
                jsonOptions["maxParticipants"] = options.MaxParticipants;

            // The switch has no default, so a value outside the four cases leaves the key out, the
            // same as Null.
            if (options.AudioVideo != AudioVideoFeatures.Null)
            {
                switch (options.AudioVideo)
                {
                    case AudioVideoFeatures.None: jsonOptions["audioVideo"] = "none"; break;
                    case AudioVideoFeatures.Audio: jsonOptions["audioVideo"] = "audio"; break;
                    case AudioVideoFeatures.Video: jsonOptions["audioVideo"] = "video"; break;
                    case AudioVideoFeatures.AudioVideo: jsonOptions["audioVideo"] = "av"; break;
                }
            }

            if (options.AutoAssignMikeOnJoin != NullableBool.Null)
                jsonOptions["autoAssignMikeOnJoin"] = (options.AutoAssignMikeOnJoin == NullableBool.True);

            if (options.AutoHandsFreeOnAVLoad != NullableBool.Null)
                jsonOptions["autoHandsFreeOnAVLoad"] = (options.AutoHandsFreeOnAVLoad == NullableBool.True);

            // The key is spelled "assistentEnabled", and FromJson reads that same spelling.
            // Renaming it in one method alone would drop this setting on a round trip.
            if (options.AssistantEnabled != NullableBool.Null)
                jsonOptions["assistentEnabled"] = (options.AssistantEnabled == NullableBool.True);

            if (options.CoBrowserEnabled != NullableBool.Null)
                jsonOptions["cobrowserEnabled"] = (options.CoBrowserEnabled == NullableBool.True);

            if (options.DocumentSharingEnabled != NullableBool.Null)
                jsonOptions["documentSharingEnabled"] = (options.DocumentSharingEnabled == NullableBool.True);

            if (options.LobbyEnabled != NullableBool.Null)
                jsonOptions["lobbyEnabled"] = (options.LobbyEnabled == NullableBool.True);

            if (options.PublicChatEnabled != NullableBool.Null)
                jsonOptions["publicChatEnabled"] = (options.PublicChatEnabled == NullableBool.True);

            if (options.ParticipantListEnabled != NullableBool.Null)
                jsonOptions["participantListEnabled"] = (options.ParticipantListEnabled == NullableBool.True);

            if (options.PrivateChatEnabled != NullableBool.Null)
                jsonOptions["privateChatEnabled"] = (options.PrivateChatEnabled == NullableBool.True);

            if (options.RecordingEnabled != NullableBool.Null)
                jsonOptions["recordingEnabled"] = (options.RecordingEnabled == NullableBool.True);

            if (options.ScreenShareEnabled != NullableBool.Null)
                jsonOptions["screenShareEnabled"] = (options.ScreenShareEnabled == NullableBool.True);

            if (options.WhiteboardEnabled != NullableBool.Null)
                jsonOptions["whiteboardEnabled"] = (options.WhiteboardEnabled == NullableBool.True);

            // Written as false on every request, whatever the other settings are.
            jsonOptions["sendInvite"] = false;

            return jsonOptions;
        }

        /// <summary>
        /// Starts from a default-constructed object, so any key that is absent leaves that setting
        /// in its unset state. For most settings the primary key wins over its fallback "dimdim..."
        /// key. A fallback key is read as an array, its first element's text is parsed, and a
        /// malformed value throws from the parse or the cast.
        /// </summary>
        public static IMeetingInfo FromJson(JsonData data)
        {
            DimDimMeetingInfo info = new DimDimMeetingInfo();
            // JsonData implements IDictionary, so Contains can test for a key before the indexer
            // reads it. A null data gives a null list, and a fresh default object is returned.
            IDictionary list = data;

            if (list != null)
            {
                if (list.Contains("scheduleId"))
                    info.ScheduleId = data["scheduleId"].ToString();

                // Room name lookup order is "room", then "roomName", then the first element of the
                // "dimdimRoomName" array. Only the first key found is used.
                if (list.Contains("room"))
                    info.RoomName = data["room"].ToString();
                else if (list.Contains("roomName"))
                    info.RoomName = data["roomName"].ToString();
                else if (list.Contains("dimdimRoomName"))
                    info.RoomName = data["dimdimRoomName"][0].ToString();

                if (list.Contains("meetingName"))
                    info.MeetingName = data["meetingName"].ToString();

                if (list.Contains("agenda"))
                    info.Agenda = data["agenda"].ToString();

                if (list.Contains("internationalTollNumber"))
                    info.InternationalTollNumber = data["internationalTollNumber"].ToString();

                // The explicit bool cast needs the JSON value to be a real boolean, not the text
                // "true".
                if (list.Contains("scheduleStatus"))
                    info.ScheduleStatus = (bool) data["scheduleStatus"];

                // Start is set only when all four parts are present and no "time" key exists. In
                // any other case Start keeps its default value.
                if (!list.Contains("time") && list.Contains("startDate") && list.Contains("startHour") &&
                     list.Contains("startMinute") && list.Contains("timeAMPM"))
                {
                    // Read with the invariant culture that ToJson writes the date in.
                    DateTime date = DateTime.Parse(data["startDate"].ToString(), CultureInfo.InvariantCulture);

                    // Both values must be JSON integers for these casts to work; numbers held as
                    // strings do not convert here.
                    int hh = ( (int) data["startHour"] );
                    int mm = ( (int) data["startMinute"] );
                    string ampm = data["timeAMPM"].ToString();

                    // Reverses ToJson's 12-hour form. "3" with "PM" becomes 15, "12" with "PM"
                    // stays 12, and "0" with "AM" stays 0. Only the exact text "PM" adds 12.
                    if (ampm == "PM" && hh < 12)
                        hh += 12;

                    // Rebuilds Start from the parsed day plus hour and minute, with seconds set to
                    // 0. The new DateTime is created without a time zone (Kind is Unspecified).
                    info.Start = new DateTime(date.Year, date.Month, date.Day, hh, mm, 0);
                }

                if (list.Contains("endDate"))
                {
                    DateTime date = DateTime.Parse(data["endDate"].ToString(), CultureInfo.InvariantCulture);
                    // The time is moved to 23:59 so the parsed end date covers that whole day.
                    info.EndRecurrence = new DateTime(date.Year, date.Month, date.Day, 23, 59, 0);
                }

                // Length lookup order is "meetingLengthMinutes", then "meetingDuration", then the
                // first element of the "dimdimDefaultMeetingLength" array. Each branch sets both
                // MeetingLenMinutes and Duration, so the two stay in step. For example, 45 gives a
                // Duration of 45 minutes.
                if (list.Contains("meetingLengthMinutes"))
                {
                    info.MeetingLenMinutes = (int) data["meetingLengthMinutes"];
                    info.Duration = new TimeSpan(0, info.MeetingLenMinutes, 0);
                }
                else if (list.Contains("meetingDuration"))
                {
                    info.MeetingLenMinutes = (int) data["meetingDuration"];
                    info.Duration = new TimeSpan(0, info.MeetingLenMinutes, 0);
                }
                else if (list.Contains("dimdimDefaultMeetingLength"))
                {
                    // This fallback holds its number as text in an array's first element, so
                    // Int32.Parse is used instead of a cast.
                    info.MeetingLenMinutes = Int32.Parse(data["dimdimDefaultMeetingLength"][0].ToString());
                    info.Duration = new TimeSpan(0, info.MeetingLenMinutes, 0);
                }

                // An unknown recurrence string maps to None. When the key is absent, Recurrance
                // keeps its default enum value.
                if (list.Contains("meetingRecurrance"))
                {
                    string recur = data["meetingRecurrance"].ToString();
                    switch (recur)
                    {
                        case "DAILY": info.Recurrance = MeetingRecurrance.Daily; break;
                        case "WEEKLY": info.Recurrance = MeetingRecurrance.Weekly; break;
                        case "MON_DATE": info.Recurrance = MeetingRecurrance.Monthly; break;
                        default: info.Recurrance = MeetingRecurrance.None; break;
                    }
                }

                // A present "attendees" key replaces the list entirely, even when its value is
                // empty. An absent key leaves the list as constructed.
                if (list.Contains("attendees"))
                {
                    // Only the whole string is trimmed, not each entry. "a@x; b@y" gives "a@x" and
                    // " b@y", and "a@x;;b@y" adds an empty entry between them.
                    string attendees = data["attendees"].ToString().Trim();
                    
                    info.Attendees.Clear();

                    // An empty or all-whitespace value leaves the list empty. Without this check,
                    // Split would add one empty address.
                    if (attendees.Length > 0)
                    {
                        foreach (string ea in attendees.Split(';'))
                            info.Attendees.Add(ea);
                    }
                }

                if (list.Contains("attendeeKey"))
                    info.AttendeeKey = data["attendeeKey"].ToString();

                if (list.Contains("attendeePhonePassCode"))
                    info.AttendeePhonePassCode = data["attendeePhonePassCode"].ToString();

                if (list.Contains("moderatorPhonePassCode"))
                    info.ModeratorPhonePassCode = data["moderatorPhonePassCode"].ToString();

                if (list.Contains("joinEmailRequired"))
                    info.JoinEmailRequired = ((bool) data["joinEmailRequired"] ? NullableBool.True : NullableBool.False);

                if (list.Contains("joinEmailValidationRequired"))
                    info.JoinEmailValidationRequired = ((bool)data["joinEmailValidationRequired"] ? NullableBool.True : NullableBool.False);

                // An explicit "maxParticipants" integer wins. The fallback is text in the first
                // element of the "dimdimDefaultMaxParticipants" array.
                if (list.Contains("maxParticipants"))
                    info.MaxParticipants = ( (int) data["maxParticipants"] );
                else if (list.Contains("dimdimDefaultMaxParticipants"))
                    info.MaxParticipants = Int32.Parse(data["dimdimDefaultMaxParticipants"][0].ToString());

                // Unlike the other settings, here the fallback key "dimdimAudioVideo" wins when
                // both keys are present.
                if (list.Contains("audioVideo")     || list.Contains("dimdimAudioVideo"))
                {
                    string audioVideo;

                    // The value is lowercased and trimmed before matching, so " AV " still maps to
                    // AudioVideo.
                    if (list.Contains("dimdimAudioVideo"))
                        audioVideo = data["dimdimAudioVideo"][0].ToString().ToLower().Trim();
                    else
                        audioVideo = data["audioVideo"].ToString().ToLower().Trim();

                    // Any text other than the four values ToJson writes gives
                    // AudioVideoFeatures.Null, the same as if the key were missing.
                    if (audioVideo == "none")
                        info.AudioVideo = AudioVideoFeatures.None;
                    else if (audioVideo == "audio")
                        info.AudioVideo = AudioVideoFeatures.Audio;
                    else if (audioVideo == "video")
                        info.AudioVideo = AudioVideoFeatures.Video;
                    else if (audioVideo == "av")
                        info.AudioVideo = AudioVideoFeatures.AudioVideo;
                    else
                        info.AudioVideo = AudioVideoFeatures.Null;
                }

                // This pattern repeats for each remaining flag. The primary key must hold a JSON
                // boolean; the fallback holds text in an array's first element, which
                // Boolean.Parse reads without regard to case and throws on if it is anything other
                // than true or false.
                if (list.Contains("autoAssignMikeOnJoin"))
                    info.AutoAssignMikeOnJoin = ((bool) data["autoAssignMikeOnJoin"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimAutoMic"))
                    info.AutoAssignMikeOnJoin = (Boolean.Parse(data["dimdimAutoMic"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("autoHandsFreeOnAVLoad"))
                    info.AutoHandsFreeOnAVLoad = ((bool) data["autoHandsFreeOnAVLoad"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimHandsFreeOnLoad"))
                    info.AutoHandsFreeOnAVLoad = (Boolean.Parse(data["dimdimHandsFreeOnLoad"][0].ToString()) ? NullableBool.True : NullableBool.False);

                // Reads the same "assistentEnabled" spelling that ToJson writes; its fallback is
                // "dimdimAssistantAllow".
                if (list.Contains("assistentEnabled"))
                    info.AssistantEnabled = ((bool) data["assistentEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimAssistantAllow"))
                    info.AssistantEnabled = (Boolean.Parse(data["dimdimAssistantAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("cobrowserEnabled"))
                    info.CoBrowserEnabled = ((bool) data["cobrowserEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimCoBrowsingAllow"))
                    info.CoBrowserEnabled = (Boolean.Parse(data["dimdimCoBrowsingAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("documentSharingEnabled"))
                    info.DocumentSharingEnabled = ((bool) data["documentSharingEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimDocumentSharingAllow"))
                    info.DocumentSharingEnabled = (Boolean.Parse(data["dimdimDocumentSharingAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("lobbyEnabled"))
                    info.LobbyEnabled = ((bool) data["lobbyEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimLobbyAllow"))
                    info.LobbyEnabled = (Boolean.Parse(data["dimdimLobbyAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("publicChatEnabled"))
                    info.PublicChatEnabled = ((bool) data["publicChatEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimPublicChatAllow"))
                    info.PublicChatEnabled = (Boolean.Parse(data["dimdimPublicChatAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("participantListEnabled"))
                    info.ParticipantListEnabled = ((bool) data["participantListEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimParticipantListAllow"))
                    info.ParticipantListEnabled = (Boolean.Parse(data["dimdimParticipantListAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("privateChatEnabled"))
                    info.PrivateChatEnabled = ((bool) data["privateChatEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimPrivateChatAllow"))
                    info.PrivateChatEnabled = (Boolean.Parse(data["dimdimPrivateChatAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("recordingEnabled"))
                    info.RecordingEnabled = ((bool) data["recordingEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimRecordingAllow"))
                    info.RecordingEnabled = (Boolean.Parse(data["dimdimRecordingAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("screenShareEnabled"))
                    info.ScreenShareEnabled = ((bool) data["screenShareEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimDesktopSharingAllow"))
                    info.ScreenShareEnabled = (Boolean.Parse(data["dimdimDesktopSharingAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);

                if (list.Contains("whiteboardEnabled"))
                    info.WhiteboardEnabled = ((bool) data["whiteboardEnabled"] ? NullableBool.True : NullableBool.False);
                else if (list.Contains("dimdimWhiteboardAllow"))
                    info.WhiteboardEnabled = (Boolean.Parse(data["dimdimWhiteboardAllow"][0].ToString()) ? NullableBool.True : NullableBool.False);
            }

            // Returns the new object filled in; a null or empty input gives back the constructor
            // defaults.
            return info;
        }
        #endregion
	}

	/// <summary>
	/// Read-only view over the reply to a start or join call. It stores the JsonData it is given
	/// and does not copy it.
	/// </summary>
	public class DimDimMeetingSession : IMeetingSession
	{
		/// <summary>
		/// Each property reads from this object whenever it is accessed, so changes made to the
		/// JsonData afterwards show up in the results.
		/// </summary>
		private JsonData m_Data;

        public DimDimMeetingSession(JsonData data)
		{
            m_Data = data;
		}

		#region IMeetingSession Members

		/// <summary>
		/// Indexes the key directly with no Contains check, unlike FromJson, so the reply must
		/// carry "joinUrl" when this is read.
		/// </summary>
		public string JoinUrl
		{
			get { return m_Data["joinUrl"].ToString(); }
		}

		public string Phone
		{
			get { return m_Data["toll"].ToString(); }
		}

		public string TollFree
		{
			get { return m_Data["tollfree"].ToString(); }
		}

        /// <summary>
        /// Reads "att_pass_code", which is a different key from the "attendeePhonePassCode" that
        /// ToJson sends.
        /// </summary>
        public string AttendeePassCode
		{
            get { return m_Data["att_pass_code"].ToString(); }
		}

        public string ModeratorPassCode
		{
			get { return m_Data["mod_pass_code"].ToString(); }
		}

		#endregion
	}

	/// <summary>
	/// Exception for a failed call, holding the reason and the message separately so callers can
	/// inspect either one.
	/// </summary>
	public class DimDimException : Exception
	{
		public string Reason;
		public string RpcMessage;

		/// <summary>
		/// The base message takes the form "Reason [r]: m", and the raw parts are also kept in the
		/// Reason and RpcMessage fields.
		/// </summary>
		public DimDimException(string reason, string message) : base(String.Format("Reason [{0}]: {1}", reason, message))
		{
		    Reason = reason;
            RpcMessage = message;
        }
	}
}
