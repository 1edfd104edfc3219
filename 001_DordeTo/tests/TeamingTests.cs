/*
 * Drives the Teaming client against a running server, signed in as ann: browsing the tree, adding
 * folders, entries and files, searching, looking up people and teams, an async call, and failures.
 * Several tests rely on seeded ids: 1 is the root, 3 is ann's workspace, where NewFolder adds each
 * test's folder, and 6 is the Sales Team workspace, which holds folder 7. Tests that add things
 * read back only from their own new folder, so they do not see each other's additions.
 */
using System;
using System.Collections;
using System.IO;
using System.Linq;
using System.Threading;
using System.Web.Services.Protocols;
using DordeTo;
using DordeTo.TeamingServiceV1;
using Xunit;

// Against the stand-in Teaming server that test.sh starts (TEAMING_URL, page size 5).
public class TeamingTests
{
    /// <summary>
    /// Null when TEAMING_URL is not set.
    /// </summary>
    static readonly string Url = Environment.GetEnvironmentVariable("TEAMING_URL");

    static Teaming SignIn()
    {
        Teaming teaming = new Teaming();
        // A failed sign-in fails the calling test here, before any other call.
        Assert.Equal(Teaming.SUCCESS, teaming.Init(Url, "ann", "secret"));
        return teaming;
    }

    static string TempFile(string name, string text)
    {
        // A fresh folder per call lets the file keep exactly the given name, and that is the name
        // the server reports back as its file name.
        string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        string path = Path.Combine(dir, name);
        File.WriteAllText(path, text);
        return path;
    }

    static Folder NewFolder(Teaming teaming, string title)
    {
        // Entry 3 is ann's workspace, as FindsPeopleTeamsFavoritesAndDefinitions shows. The cast
        // gives null when AddChildFileFolder returns null, which it does on a server without a
        // library template.
        return (Folder)((IWorkspace)teaming.GetWorkspaceTreeEntry(3)).AddChildFileFolder(title);
    }

    [Fact]
    public void InitChecksCredentialsAndPath()
    {
        SignIn();
        Assert.Equal(Teaming.ERROR_CREDENTIALS, new Teaming().Init(Url, "ann", "wrong"));
        // Extra path after the server address is refused as ERROR_HTTP_PATH, which is a different
        // result from the credential error above.
        Assert.Equal(Teaming.ERROR_HTTP_PATH, new Teaming().Init(Url + "/nothing/here", "ann", "secret"));
    }

    [Fact]
    public void BrowsesTheTreeWithWorkspacesFoldersAndRanges()
    {
        Teaming teaming = SignIn();
        Assert.Equal(1, teaming.RootEntry.Id);
        Assert.Equal("Sales Team", teaming.GetWorkspaceTreeEntry(6).Title);

        ArrayList tree = (ArrayList)teaming.GetWorkspaceTree(6, 1);
        Folder documents = Assert.IsType<Folder>(Assert.Single(tree));
        Assert.Equal(7, documents.Id);
        // Both feed links end with the folder's own id.
        Assert.EndsWith("bf=7", documents.RssUrl);
        Assert.EndsWith("bf=7", documents.iCalUrl);
        Assert.IsAssignableFrom<IWorkspace>(teaming.GetWorkspaceTree(1, 1).Cast<ITreeEntry>().First());

        Folder crowded = NewFolder(teaming, "Crowded");
        for (int i = 0; i < 6; i++)
        {
            Assert.NotNull(crowded.AddChildFileFolder("Sub " + i));
        }
        // Six children at five per page come back as ranges instead of entries: page 0 holds five
        // children and page 1 holds the sixth.
        IRange[] ranges = teaming.GetWorkspaceTree(crowded.Id, 1).Cast<IRange>().ToArray();
        Assert.Equal(new[] { 0, 1 }, ranges.Select(r => r.Page).ToArray());
    }

    [Fact]
    public void AddsFoldersUnderWorkspacesAndFolders()
    {
        Teaming teaming = SignIn();
        Folder folder = NewFolder(teaming, "Reports");
        Assert.Equal("Reports", folder.Title);
        IFolder child = folder.AddChildFileFolder("2024");
        Assert.Equal("2024", ((ITreeEntry)child).Title);
        long id = teaming.AddBinder("Plain", (int)folder.Id, 21);
        // The binder added by AddBinder is listed after "2024", and its returned id is the id of
        // the last tree entry.
        Assert.Equal(new[] { "2024", "Plain" }, teaming.GetWorkspaceTree(folder.Id, 1).Cast<ITreeEntry>().Select(e => e.Title).ToArray());
        Assert.Equal(id, teaming.GetWorkspaceTree(folder.Id, 1).Cast<ITreeEntry>().Last().Id);
    }

    [Fact]
    public void AddsEntriesAndFilesAndReadsThemBack()
    {
        Teaming teaming = SignIn();
        Folder folder = NewFolder(teaming, "Entries");
        long note = folder.AddEntry("Note", "Remember the milk");
        // The message's Subject becomes the entry title "Minutes", and its base64 attachment
        // becomes the file agenda.txt, as the reads below show.
        string mimePath = TempFile("note.eml", "Subject: Minutes\r\nMIME-Version: 1.0\r\nContent-Type: multipart/mixed; boundary=\"b1\"\r\n\r\n" +
            "--b1\r\nContent-Type: text/plain\r\n\r\nWe met.\r\n--b1\r\nContent-Disposition: attachment; filename=\"agenda.txt\"\r\nContent-Transfer-Encoding: base64\r\n\r\n" +
            Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes("1. budget")) + "\r\n--b1--\r\n");
        long minutes = folder.AddMimeEntry(mimePath);
        string plan = TempFile("plan.txt", "step one");
        long planEntry = folder.AddFileEntry(plan, null);
        IAttachedFile again = folder.AddFileEntry2(plan, null);
        // Adding the same file again keeps both, with "_1" put before the extension of the second.
        Assert.Equal("plan_1.txt", again.FileName);
        Assert.Equal("ann", again.Created.Name);

        // Only attached files are listed, so the note, which has none, gives no item; the three
        // files come back in the order shown.
        IAttachedFile[] files = folder.GetFolderEntries().Cast<IAttachedFile>().ToArray();
        Assert.Equal(new[] { "agenda.txt", "plan.txt", "plan_1.txt" }, files.Select(f => f.FileName).ToArray());
        Assert.Equal(new[] { "Minutes", "plan.txt", "plan_1.txt" }, files.Select(f => f.EntryTitle).ToArray());

        IAttachedFile agenda = files[0];
        // A file item's Id is its entry's id, so the agenda carries the id that AddMimeEntry
        // returned.
        Assert.Equal(minutes, agenda.Id);
        // 9 is the byte length of "1. budget" once the base64 is decoded.
        Assert.Equal(9UL, teaming.GetFileEntrySize(agenda.Id, agenda.FileId));
        Assert.Equal(agenda.URL, teaming.GetFileEntryUrl(agenda.Id, agenda.FileId));
        // The download goes next to the MIME source, and the MIME export below overwrites it.
        string download = Path.ChangeExtension(mimePath, ".txt");
        teaming.GetEntryAttachment(planEntry, files[1].FileId, download);
        Assert.Equal("step one", File.ReadAllText(download));
        teaming.GetEntryAsMime(note, download, true);
        Assert.Contains("Subject: Note", File.ReadAllText(download));
        Assert.Contains("Remember the milk", File.ReadAllText(download));
    }

    [Fact]
    public void SearchFindsEntriesAndFiles()
    {
        ISearchResults found = SignIn().Search("prices", 0, 10);
        Assert.Equal(1, found.Total);
        XmlSearchFile file = Assert.IsType<XmlSearchFile>(found.Item(0));
        Assert.Equal("prices.txt", file.FileName);
        Assert.Equal("Price list", file.EntryTitle);
        // The comparison is made in UTC, so it does not depend on the machine's time zone.
        Assert.Equal(new DateTime(2024, 1, 10, 9, 0, 0, DateTimeKind.Utc), file.Created.Date.ToUniversalTime());

        ISearchResults entries = SignIn().Search("price list", 0, 1);
        // Total counts both matches even though the last argument, 1, lets only one item come
        // back.
        Assert.Equal(2, entries.Total);
        Assert.Equal("1", Assert.IsAssignableFrom<ISearchEntry>(Assert.Single(Enumerable.Range(0, entries.Count).Select(entries.Item))).DocLevel.ToString());
    }

    [Fact]
    public void FindsPeopleTeamsFavoritesAndDefinitions()
    {
        Teaming teaming = SignIn();
        IUserBrief[] users = teaming.GetUsers(0, 10).Cast<IUserBrief>().ToArray();
        Assert.Equal(new[] { "Ann Lee", "Bob Ray" }, users.Select(u => u.Title).ToArray());
        Assert.EndsWith("/entryId/12", users[1].PermaLink);
        Assert.Equal("bob", teaming.GetUser(12).Name);
        IUser ann = teaming.GetUserByName("ann");
        Assert.Equal("ann@example.com", ann.EmailAddress);
        // This id 3 is the workspace that NewFolder adds folders under.
        Assert.Equal(3, ((ITreeEntry)ann.GetWorkspace()).Id);

        ITeam team = Assert.Single(teaming.GetMyTeams().Cast<ITeam>());
        Assert.Equal("Sales Team", team.Title);
        Assert.Equal(6, ((ITreeEntry)team.GetWorkspace()).Id);
        Assert.Equal(2, team.GetMembers().Members.Cast<IUserBrief>().Count());
        Assert.False(teaming.GetTeamMembers(6).Inherited);

        ITreeEntry favorite = Assert.Single(teaming.GetMyFavorites().Cast<ITreeEntry>());
        Assert.Equal("My documents", favorite.Title);
        Assert.IsType<Folder>(favorite);
        Assert.Equal("402883b90cc53079010cc539bf260002", teaming.GetDefinitionIdByName("_libraryEntry"));
    }

    [Fact]
    public void AsyncCallRaisesItsCompletedEvent()
    {
        Teaming teaming = SignIn();
        long result = 0;
        using (ManualResetEvent done = new ManualResetEvent(false))
        {
            // The handler is attached before the call so the completion cannot be missed. It may
            // run on another thread, which is why the test waits on the event, for up to ten
            // seconds.
            teaming.Service.binder_getTopWorkspaceIdCompleted += (sender, e) => { result = e.Result; done.Set(); };
            teaming.Service.binder_getTopWorkspaceIdAsync("");
            Assert.True(done.WaitOne(10000));
        }
        // This is the same top workspace id that RootEntry has.
        Assert.Equal(1, result);
    }

    [Fact]
    public void UnknownBinderAndMissingLibraryTemplateFail()
    {
        Teaming teaming = SignIn();
        SoapException fault = Assert.ThrowsAny<SoapException>(() => teaming.GetWorkspaceTreeEntry(9999));
        // The server's fault type appears in the SoapException message.
        Assert.Contains("NoBinderByTheIdException", fault.Message);
        Assert.ThrowsAny<SoapException>(() => teaming.AddBinder("x", 9999, 21));

        Teaming bare = new Teaming();
        // This server signs in normally but lacks the library template, so AddChildFileFolder
        // gives null rather than throwing.
        Assert.Equal(Teaming.SUCCESS, bare.Init(Environment.GetEnvironmentVariable("TEAMING_NO_LIBRARY_URL"), "ann", "secret"));
        Assert.Null(((IWorkspace)bare.RootEntry).AddChildFileFolder("Files"));
    }
}
