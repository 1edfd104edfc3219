// Calls the DordeTo library as its COM client would and prints what comes back.
//   mono Example.exe teaming <url> <user> <password> <file to upload>
//     (the url may be a Teaming server behind a sign-in front; its cookies go to the file WININET_COOKIES)
//   mono Example.exe dimdim <host> <port> <account> <password> [group]
using System;
using System.IO;
using DordeTo;

class Program
{
    /// <summary>
    /// Dispatches on the exact, case-sensitive first argument, and either mode needs at least five
    /// arguments. Extra arguments are ignored by the teaming mode. The process exit code is 2 for
    /// bad usage, 1 when sign-in fails and 0 when the run completes.
    /// </summary>
    static int Main(string[] args)
    {
        if (args.Length >= 5 && args[0] == "teaming")
        {
            return RunTeaming(args[1], args[2], args[3], args[4]);
        }
        if (args.Length >= 5 && args[0] == "dimdim")
        {
            // int.Parse throws FormatException on a non-numeric port. The group argument is
            // optional and is passed as null when only five arguments are given.
            return RunDimDim(args[1], int.Parse(args[2]), args[3], args[4], args.Length > 5 ? args[5] : null);
        }
        Console.Error.WriteLine("usage: Example.exe teaming <url> <user> <password> <file> | dimdim <host> <port> <account> <password> [group]");
        return 2;
    }

    static int RunTeaming(string url, string user, string password, string file)
    {
        Teaming teaming = new Teaming();
        // Init reports its outcome as a uint status rather than by throwing, so the result is
        // compared against Teaming.SUCCESS before anything else is used.
        uint ret = teaming.Init(url, user, password);
        Console.WriteLine("Init {0}: {1}", teaming.URL, ret);
        if (ret != Teaming.SUCCESS)
        {
            return 1;
        }
        // GetCookies is only called once Init has succeeded, so the cookies printed are the ones
        // from this sign-in.
        Console.WriteLine("Signed in {0}; cookies {1}", teaming.IsDirectAuth ? "directly" : "through a front", teaming.GetCookies());

        ITreeEntry root = teaming.RootEntry;
        Console.WriteLine("Root: {0} {1}", root.Id, root.Title);
        // Lists the tree below the root id, passing -1 as the depth. GetType().Name prints the
        // concrete class behind each ITreeEntry.
        foreach (ITreeEntry entry in teaming.GetWorkspaceTree(root.Id, -1))
        {
            Console.WriteLine("  {0} {1} {2}", entry.GetType().Name, entry.Id, entry.Title);
        }

        IUser me = teaming.GetUserByName(user);
        Console.WriteLine("User: {0} {1} {2}, workspace {3}", me.Id, me.FirstName, me.LastName, me.WorkspaceId);
        // Creates a new file folder in the signed-in user's own workspace, which is found through
        // the user object returned by GetUserByName.
        IFolder folder = me.GetWorkspace().AddChildFileFolder("Example files");
        // Id and Title are read through an ITreeEntry cast, which throws InvalidCastException if
        // the folder object does not implement that interface.
        Console.WriteLine("New folder: {0} {1}", ((ITreeEntry)folder).Id, ((ITreeEntry)folder).Title);
        // Uploads the same file twice into the new folder with a null second argument, and both
        // returned FileName values are printed side by side.
        IAttachedFile first = folder.AddFileEntry2(file, null);
        IAttachedFile second = folder.AddFileEntry2(file, null);
        Console.WriteLine("Uploaded: {0} and {1}", first.FileName, second.FileName);
        foreach (IAttachedFile attached in folder.GetFolderEntries())
        {
            // Each listed entry costs two more server calls, one for the size and one for the URL,
            // and both are keyed by the entry's Id and FileId.
            Console.WriteLine("  {0} in '{1}', {2} bytes at {3}", attached.FileName, attached.EntryTitle,
                teaming.GetFileEntrySize(attached.Id, attached.FileId), teaming.GetFileEntryUrl(attached.Id, attached.FileId));
        }

        // Searches for the file's name without its extension, from offset 0 and for at most 10
        // items. For example, "report.pdf" is searched as "report".
        ISearchResults found = teaming.Search(Path.GetFileNameWithoutExtension(file), 0, 10);
        Console.WriteLine("Search: {0} found", found.Total);
        // Total is printed, but the loop is bounded by Count, so Item is only asked for indexes 0
        // to Count-1 of the page that was returned.
        for (int i = 0; i < found.Count; i++)
        {
            Console.WriteLine("  {0} {1}", found.Item(i).Id, found.Item(i).Title);
        }

        foreach (ITeam team in teaming.GetMyTeams())
        {
            Console.WriteLine("Team: {0}", team.Title);
            // Members is a non-generic IEnumerable, so the foreach casts each element to
            // IUserBrief, and any element of another type throws InvalidCastException.
            foreach (IUserBrief member in team.GetMembers().Members)
            {
                Console.WriteLine("  {0} <{1}>", member.Title, member.Email);
            }
        }
        foreach (ITreeEntry favorite in teaming.GetMyFavorites())
        {
            Console.WriteLine("Favorite: {0} {1}", favorite.Id, favorite.Title);
        }
        return 0;
    }

    static int RunDimDim(string host, int port, string account, string password, string group)
    {
        DimDim dimdim = new DimDim(host, port);
        // Login returns a uint status like Teaming.Init does, and every later call depends on it
        // having returned DimDim.SUCCESS.
        uint ret = dimdim.Login(account, password, group);
        Console.WriteLine("Login {0}: {1}", dimdim.Url, ret);
        if (ret != DimDim.SUCCESS)
        {
            return 1;
        }
        string rooms = dimdim.GetRoomList();
        // A null room list ends the run early, but it still logs out first and exits with 0.
        if (rooms == null)
        {
            Console.WriteLine("Rooms: none");
            dimdim.Logout();
            return 0;
        }
        Console.WriteLine("Rooms: {0}", rooms);
        // Takes the text before the first comma as the room. "a,b" gives "a", and a list with no
        // comma is used whole.
        string room = rooms.Split(',')[0];
        IMeetingInfo defaults = dimdim.GetMeetingDefaults(room);
        Console.WriteLine("Defaults of {0}: {1} minutes, at most {2}, {3}", defaults.RoomName, defaults.MeetingLenMinutes, defaults.MaxParticipants, defaults.AudioVideo);

        // Starts an ad hoc session in the room. The session's join URL, phone numbers and pass
        // codes are only read here, not stored.
        IMeetingSession session = dimdim.Start(room);
        Console.WriteLine("Started: {0} phone {1} / {2}, codes {3} {4}", session.JoinUrl, session.Phone, session.TollFree, session.AttendeePassCode, session.ModeratorPassCode);
        Console.WriteLine("Guest: {0}", dimdim.Join(dimdim.Group, account, room, "Guest").JoinUrl);

        // The defaults object from GetMeetingDefaults is changed in place and reused as the
        // template for the new meeting. DateTime.Today is local midnight, so Start is tomorrow at
        // 15:00 and EndRecurrence falls 28 days after that, at the same hour.
        defaults.MeetingName = "Weekly review";
        defaults.Start = DateTime.Today.AddDays(1).AddHours(15);
        defaults.EndRecurrence = defaults.Start.AddDays(28);
        defaults.Recurrance = MeetingRecurrance.Weekly;
        // The schedule id is taken from the returned object, not from defaults. Every later call
        // is keyed by the room and that id.
        IMeetingInfo scheduled = dimdim.ScheduleMeeting(defaults);
        Console.WriteLine("Scheduled {0}: {1} at {2}", scheduled.ScheduleId, scheduled.MeetingName, scheduled.Start);
        scheduled.Agenda = "Numbers";
        Console.WriteLine("Edited: {0}", dimdim.EditMeeting(scheduled).Agenda);
        Console.WriteLine("Read back: {0}", dimdim.GetMeeting(room, scheduled.ScheduleId).MeetingName);
        Console.WriteLine("Started: {0}", dimdim.StartMeeting(room, scheduled.ScheduleId).ScheduleId);
        dimdim.DeleteMeeting(room, scheduled.ScheduleId);
        // After the delete, reading the meeting is expected to raise DimDimException, whose Reason
        // is printed. If GetMeeting returns normally, nothing is printed, and any other exception
        // type propagates out of RunDimDim.
        try
        {
            dimdim.GetMeeting(room, scheduled.ScheduleId);
        }
        catch (DimDimException refused)
        {
            Console.WriteLine("Deleted: {0}", refused.Reason);
        }
        // Logs out on the normal path too, matching the early logout done when there are no rooms.
        dimdim.Logout();
        return 0;
    }
}
