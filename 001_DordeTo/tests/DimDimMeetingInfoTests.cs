/*
 * Unit tests of DimDimMeetingInfo's conversion to and from LitJson JsonData. ToJson is reached
 * through a helper that fixes the start, the recurrence and two flags, and the tests then inspect
 * the keys of the result. FromJson is fed literal JSON text. The cases cover the 12-hour clock at
 * afternoon, noon and midnight, the recurrence codes, the dropping of unset options, date parsing
 * under a non-Gregorian culture, and the fallback to per-room default keys.
 */
using System;
using System.Collections;
using System.Globalization;
using DordeTo;
using LitJson;
using Xunit;

public class DimDimMeetingInfoTests
{
    /// <summary>
    /// Sets one flag to False and one to True so that both values must be written, and leaves the
    /// other options unset so their keys must be missing.
    /// </summary>
    static JsonData ToJson(DateTime start, MeetingRecurrance recurrance)
    {
        DimDimMeetingInfo info = new DimDimMeetingInfo();
        info.Start = start;
        info.Recurrance = recurrance;
        info.LobbyEnabled = NullableBool.False;
        info.RecordingEnabled = NullableBool.True;
        return DimDimMeetingInfo.ToJson(info);
    }

    [Fact]
    public void ToJsonWritesA12HourClockAndOnlyTheFlagsThatAreSet()
    {
        // 15:30 maps to startHour 3 with PM, the date is written as month name, day and year, and
        // Monthly becomes the code MON_DATE.
        JsonData afternoon = ToJson(new DateTime(2021, 7, 9, 15, 30, 0), MeetingRecurrance.Monthly);
        Assert.Equal(3, (int)afternoon["startHour"]);
        Assert.Equal(30, (int)afternoon["startMinute"]);
        Assert.Equal("PM", (string)afternoon["timeAMPM"]);
        Assert.Equal("July 9, 2021", (string)afternoon["startDate"]);
        Assert.Equal("MON_DATE", (string)afternoon["meetingRecurrance"]);
        Assert.False((bool)afternoon["lobbyEnabled"]);
        Assert.True((bool)afternoon["recordingEnabled"]);
        // JsonData implements IDictionary, so Contains can check that a key is absent without
        // reading it.
        IDictionary keys = afternoon;
        Assert.False(keys.Contains("publicChatEnabled"));
        Assert.False(keys.Contains("maxParticipants"));
        Assert.False(keys.Contains("audioVideo"));

        JsonData noon = ToJson(new DateTime(2021, 7, 9, 12, 5, 0), MeetingRecurrance.Daily);
        Assert.Equal(12, (int)noon["startHour"]);
        Assert.Equal("PM", (string)noon["timeAMPM"]);
        Assert.Equal("DAILY", (string)noon["meetingRecurrance"]);

        // Midnight keeps startHour 0 with AM instead of 12, and MeetingRecurrance.None leaves the
        // recurrence key out entirely.
        JsonData midnight = ToJson(new DateTime(2021, 7, 9, 0, 5, 0), MeetingRecurrance.None);
        Assert.Equal(0, (int)midnight["startHour"]);
        Assert.Equal("AM", (string)midnight["timeAMPM"]);
        Assert.False(((IDictionary)midnight).Contains("meetingRecurrance"));
    }

    [Fact]
    public void FromJsonReadsThe12HourClockAndRecurrance()
    {
        // The reverse trace: startHour 3 with PM gives 15:30; endDate has no time, yet
        // EndRecurrence gets 23:59; the attendees split on the semicolon into 2; and an absent
        // whiteboardEnabled reads as NullableBool.Null.
        IMeetingInfo info = DimDimMeetingInfo.FromJson(JsonMapper.ToObject(
            "{\"startDate\":\"2021-07-09\",\"startHour\":3,\"startMinute\":30,\"timeAMPM\":\"PM\"," +
            "\"endDate\":\"2021-08-01\",\"meetingRecurrance\":\"WEEKLY\",\"meetingLengthMinutes\":90," +
            "\"attendees\":\"a@x;b@y\",\"lobbyEnabled\":true}"));
        Assert.Equal(new DateTime(2021, 7, 9, 15, 30, 0), info.Start);
        Assert.Equal(new DateTime(2021, 8, 1, 23, 59, 0), info.EndRecurrence);
        Assert.Equal(MeetingRecurrance.Weekly, info.Recurrance);
        Assert.Equal(TimeSpan.FromMinutes(90), info.Duration);
        Assert.Equal(2, info.Attendees.Count);
        Assert.Equal(NullableBool.True, info.LobbyEnabled);
        Assert.Equal(NullableBool.Null, info.WhiteboardEnabled);

        // 12 with PM must stay 12 rather than become 24.
        IMeetingInfo noon = DimDimMeetingInfo.FromJson(JsonMapper.ToObject(
            "{\"startDate\":\"2021-07-09\",\"startHour\":12,\"startMinute\":0,\"timeAMPM\":\"PM\",\"meetingRecurrance\":\"MON_DATE\"}"));
        Assert.Equal(12, noon.Start.Hour);
        Assert.Equal(MeetingRecurrance.Monthly, noon.Recurrance);

        // ToJson's invariant dates, read where the process runs under a culture with another calendar.
        CultureInfo culture = CultureInfo.CurrentCulture;
        CultureInfo.CurrentCulture = new CultureInfo("th-TH");
        try
        {
            IMeetingInfo thai = DimDimMeetingInfo.FromJson(JsonMapper.ToObject(
                "{\"startDate\":\"March 4, 2021\",\"startHour\":9,\"startMinute\":0,\"timeAMPM\":\"AM\",\"endDate\":\"May 6, 2021\"}"));
            Assert.Equal(new DateTime(2021, 3, 4, 9, 0, 0), thai.Start);
            Assert.Equal(new DateTime(2021, 5, 6, 23, 59, 0), thai.EndRecurrence);
        }
        finally
        {
            // Restoring the culture in finally keeps a failed assertion from leaving th-TH in
            // place for later tests.
            CultureInfo.CurrentCulture = culture;
        }
    }

    [Fact]
    public void FromJsonFallsBackToTheRoomDefaults()
    {
        // Room defaults arrive as one-element string arrays. "45" and "20" parse to numbers, and
        // "AV " with a trailing space and "TRUE" in capitals still map. The test expects the
        // room's AudioVideo over the audioVideo key, while the explicit lobbyEnabled false
        // outranks dimdimLobbyAllow.
        IMeetingInfo info = DimDimMeetingInfo.FromJson(JsonMapper.ToObject(
            "{\"dimdimRoomName\":[\"r1\"],\"dimdimDefaultMeetingLength\":[\"45\"],\"dimdimDefaultMaxParticipants\":[\"20\"]," +
            "\"dimdimAudioVideo\":[\"AV \"],\"audioVideo\":\"audio\",\"dimdimAutoMic\":[\"TRUE\"]," +
            "\"lobbyEnabled\":false,\"dimdimLobbyAllow\":[\"true\"]}"));
        Assert.Equal("r1", info.RoomName);
        Assert.Equal(45, info.MeetingLenMinutes);
        Assert.Equal(20, info.MaxParticipants);
        Assert.Equal(AudioVideoFeatures.AudioVideo, info.AudioVideo);
        Assert.Equal(NullableBool.True, info.AutoAssignMikeOnJoin);
        Assert.Equal(NullableBool.False, info.LobbyEnabled);
    }
}
