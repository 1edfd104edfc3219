/*
 * Describes one signed-in connection to a Teaming server. Init must succeed first, and the URL,
 * credentials, Service and RootEntry used by the tree, user, team, search and file calls all come
 * from it. The cookie and auth members handle a server reached through a sign-in front, and
 * IsDirectAuth reports which path Init took.
 */
using System.Collections;
using System.Net;
using System.Runtime.InteropServices;
using DordeTo.TeamingServiceV1;

namespace DordeTo
{
	/// <summary>
	/// A connection to a Teaming server and its workspace tree
	/// </summary>
	[ComVisible(true)]
	public interface ITeaming
	{
		WebService Service { get; }
		string URL { get; }
		string UserName { get; }
		string Password { get; }
		bool IsDirectAuth { get; }
		ITreeEntry RootEntry { get; }
		/// <summary>
		/// Returns a uint status rather than throwing, and the example compares it with
		/// Teaming.SUCCESS.
		/// </summary>
		uint Init(string url, string username, string password);
		ITreeEntry GetWorkspaceTreeEntry(long id);
		IEnumerable GetWorkspaceTree(long id, int depth);
		long AddBinder(string title, int ParentFolderId, int configId);
		IEnumerable GetUsers(int iFirstEntry, int nMaxEntries);
		ITeamMembers GetTeamMembers(long iWorkspaceId);
		IEnumerable GetMyTeams();
		IEnumerable GetMyFavorites();
		IUser GetUser(long iUserId);
		IUser GetUserByName(string username);
		string GetDefinitionIdByName(string name);
		/// <summary>
		/// Returns the TeamingServiceV1 DefinitionBrief type directly, not a COM-visible wrapper.
		/// </summary>
		DefinitionBrief GetDefinitionByName(string name);
		void GetEntryAsMime(long entryId, string filePath, bool getAttach);
		void GetEntryAttachment(long entryId, string fileId, string downloadPath);
		ISearchResults Search(string query, int offset, int maxresults);
		string GetFileEntryUrl(long idFolder, string idFile);
		ulong GetFileEntrySize(long idFolder, string idFile);
		bool SetCookie(Cookie c, System.Uri uri);
		void SetCookies();
		string GetCookies();
		uint DoWebsiteAuth();
		uint HandleAuthRedirect(string redirect);
	}
}
