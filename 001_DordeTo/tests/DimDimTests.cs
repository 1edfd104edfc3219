/*
 * Integration tests that drive the DimDim client over https against a local server. They cover
 * logging in and out, listing rooms and their defaults, starting and joining meetings, and
 * scheduling, editing, starting and deleting a meeting. Login and connection problems come back as
 * status codes, while refused requests throw a DimDimException whose Reason holds the server's
 * error code. Each test signs in on its own client, so no session is shared between tests.
 */
using System;
using System.Linq;
using DordeTo;
using Xunit;

// Against the stand-in DimDim server that test.sh starts over https on DIMDIM_PORT.
public class DimDimTests
{
    /// <summary>
    /// An unset DIMDIM_PORT parses as port 0.
    /// </summary>
    static readonly int Port = int.Parse(Environment.GetEnvironmentVariable("DIMDIM_PORT") ?? "0");

    /// <summary>
    /// Signs in the test account with an empty group and asserts SUCCESS, since Login reports
    /// failure by its return value rather than by throwing.
    /// </summary>
    static DimDim LoggedIn()
    {
        DimDim dimdim = new DimDim("localhost", Port);
        Assert.Equal(DimDim.SUCCESS, dimdim.Login("carol", "meet123", ""));
        return dimdim;
    }

    [Fact]
    public void LoginChecksCredentialsAndLogoutEndsTheSession()
    {
        DimDim byUrl = new DimDim();
        // Init takes a full URL, and Host is derived from it.
        byUrl.Init("https://localhost:" + Port + "/portal", Port);
        Assert.Equal("localhost", byUrl.Host);
        Assert.Equal(DimDim.SUCCESS, byUrl.Login("carol", "meet123", null));
        Assert.Equal("carol", byUrl.Account);
        byUrl.Logout();
        // After Logout the old token is refused, so the next request throws with invalid_token.
        Assert.Equal("invalid_token", Assert.Throws<DimDimException>(() => byUrl.GetRoomList()).Reason);

        Assert.Equal(DimDim.ERROR_CREDENTIALS, new DimDim("localhost", Port).Login("carol", "wrong", "all"));
        // A failed connection yields ERROR_WEB_CONNECT rather than an exception.
        Assert.Equal(DimDim.ERROR_WEB_CONNECT, new DimDim("127.0.0.1", 1).Login("carol", "meet123", "all"));
    }

    [Fact]
    public void ListsRoomsAndReadsTheirDefaults()
    {
        DimDim dimdim = LoggedIn();
        // Room names come back as one comma-joined string.
        Assert.Equal("default,board", dimdim.GetRoomList());
        IMeetingInfo board = dimdim.GetMeetingDefaults("board");
        Assert.Equal("board", board.RoomName);
        Assert.Equal(30, board.MeetingLenMinutes);
        Assert.Equal(8, board.MaxParticipants);
        Assert.Equal(AudioVideoFeatures.Audio, board.AudioVideo);
        Assert.Equal(NullableBool.True, board.LobbyEnabled);
        // An unknown room name throws with invalid_room.
        Assert.Equal("invalid_room", Assert.Throws<DimDimException>(() => dimdim.GetMeetingDefaults("attic")).Reason);
    }

    [Fact]
    public void StartsAMeetingThatAGuestJoins()
    {
        DimDim dimdim = LoggedIn();
        // Join only works after Start; before that, the server reports meeting_not_running.
        Assert.Equal("meeting_not_running", Assert.Throws<DimDimException>(() => dimdim.Join("all", "carol", "board", "Guest")).Reason);
        IMeetingSession host = dimdim.Start("board");
        Assert.StartsWith("https://localhost:" + Port + "/portal/join", host.JoinUrl);
        Assert.Equal("+1 555 0100", host.Phone);
        Assert.Equal("+1 800 555 0100", host.TollFree);
        IMeetingSession guest = dimdim.Join("all", "carol", "board", "Guest One");
        // The space in the display name is percent-encoded as %20 in the join URL, and the guest
        // gets the host's passcodes.
        Assert.EndsWith("displayName=Guest%20One", guest.JoinUrl);
        Assert.Equal(host.AttendeePassCode, guest.AttendeePassCode);
        Assert.Equal(host.ModeratorPassCode, guest.ModeratorPassCode);

        // An account in another group: later requests carry the group it signed in with.
        DimDim sales = new DimDim("localhost", Port);
        // Group keeps the group given at login, and the later Join call passes it back.
        Assert.Equal(DimDim.SUCCESS, sales.Login("dave", "pitch456", "sales"));
        Assert.Equal("sales", sales.Group);
        sales.Start("pitch");
        Assert.Contains("meeting=", sales.Join(sales.Group, "dave", "pitch", "Guest Two").JoinUrl);
    }

    [Fact]
    public void SchedulesEditsStartsAndDeletesAMeeting()
    {
        DimDim dimdim = LoggedIn();
        IMeetingInfo options = new DimDimMeetingInfo();
        options.RoomName = "default";
        options.MeetingName = "Review";
        options.Start = new DateTime(2027, 3, 4, 14, 45, 0);
        options.EndRecurrence = new DateTime(2027, 4, 1);
        options.MeetingLenMinutes = 45;
        options.Recurrance = MeetingRecurrance.Monthly;
        options.Attendees.Add("dan@example.com");
        options.Attendees.Add("eve@example.com");

        // ScheduleMeeting returns a new info that carries a ScheduleId and keeps the attendees in
        // the order they were added.
        IMeetingInfo scheduled = dimdim.ScheduleMeeting(options);
        Assert.False(string.IsNullOrEmpty(scheduled.ScheduleId));
        Assert.Equal(options.Start, scheduled.Start);
        Assert.Equal(MeetingRecurrance.Monthly, scheduled.Recurrance);
        Assert.Equal(new[] { "dan@example.com", "eve@example.com" }, scheduled.Attendees.Cast<string>());

        scheduled.Agenda = "Budget";
        scheduled.Start = new DateTime(2027, 3, 4, 9, 0, 0);
        // The edit goes through the returned info, since it carries the ScheduleId that
        // GetMeeting, StartMeeting and DeleteMeeting use.
        dimdim.EditMeeting(scheduled);
        IMeetingInfo read = dimdim.GetMeeting("default", scheduled.ScheduleId);
        Assert.Equal("Budget", read.Agenda);
        Assert.Equal(9, read.Start.Hour);
        Assert.Equal(2, read.Attendees.Count);
        Assert.Equal(scheduled.ScheduleId, dimdim.StartMeeting("default", scheduled.ScheduleId).ScheduleId);
        Assert.NotNull(dimdim.Join("all", "carol", "default", "Dan").JoinUrl);

        dimdim.DeleteMeeting("default", scheduled.ScheduleId);
        // Once the meeting is deleted, reading its schedule throws with invalid_schedule.
        DimDimException refused = Assert.Throws<DimDimException>(() => dimdim.GetMeeting("default", scheduled.ScheduleId));
        Assert.Equal("invalid_schedule", refused.Reason);
    }
}
