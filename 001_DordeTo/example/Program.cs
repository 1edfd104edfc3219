// Calls the DordeTo library as its COM client would and prints what comes back.
//   mono Example.exe teaming <url> <user> <password> <file to upload>
using System;
using System.IO;
using DordeTo;

class Program
{
    static int Main(string[] args)
    {
        if (args.Length >= 5 && args[0] == "teaming")
        {
            return RunTeaming(args[1], args[2], args[3], args[4]);
        }
        Console.Error.WriteLine("usage: Example.exe teaming <url> <user> <password> <file>");
        return 2;
    }

    static int RunTeaming(string url, string user, string password, string file)
    {
        Teaming teaming = new Teaming();
        uint ret = teaming.Init(url, user, password);
        Console.WriteLine("Init {0}: {1}", teaming.URL, ret);
        if (ret != Teaming.SUCCESS)
        {
            return 1;
        }

        ITreeEntry root = teaming.RootEntry;
        Console.WriteLine("Root: {0} {1}", root.Id, root.Title);
        foreach (ITreeEntry entry in teaming.GetWorkspaceTree(root.Id, -1))
        {
            Console.WriteLine("  {0} {1} {2}", entry.GetType().Name, entry.Id, entry.Title);
        }

        IUser me = teaming.GetUserByName(user);
        Console.WriteLine("User: {0} {1} {2}, workspace {3}", me.Id, me.FirstName, me.LastName, me.WorkspaceId);
        IFolder folder = me.GetWorkspace().AddChildFileFolder("Example files");
        Console.WriteLine("New folder: {0} {1}", ((ITreeEntry)folder).Id, ((ITreeEntry)folder).Title);
        IAttachedFile first = folder.AddFileEntry2(file, null);
        IAttachedFile second = folder.AddFileEntry2(file, null);
        Console.WriteLine("Uploaded: {0} and {1}", first.FileName, second.FileName);
        foreach (IAttachedFile attached in folder.GetFolderEntries())
        {
            Console.WriteLine("  {0} in '{1}', {2} bytes at {3}", attached.FileName, attached.EntryTitle,
                teaming.GetFileEntrySize(attached.Id, attached.FileId), teaming.GetFileEntryUrl(attached.Id, attached.FileId));
        }

        ISearchResults found = teaming.Search(Path.GetFileNameWithoutExtension(file), 0, 10);
        Console.WriteLine("Search: {0} found", found.Total);
        for (int i = 0; i < found.Count; i++)
        {
            Console.WriteLine("  {0} {1}", found.Item(i).Id, found.Item(i).Title);
        }

        foreach (ITeam team in teaming.GetMyTeams())
        {
            Console.WriteLine("Team: {0}", team.Title);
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
}
