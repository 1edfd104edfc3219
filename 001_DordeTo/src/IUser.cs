/*
 * A read-only view of a Teaming user: WorkspaceId names the user's workspace, and GetWorkspace
 * returns it as an object that can add file folders.
 */
using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A user of the teaming server
	/// </summary>
	[ComVisible(true)]
	public interface IUser
	{
        long Id { get; }
        string Name { get; }
        string FirstName { get; }
        string MiddleName { get; }
        string LastName { get; }
        string Phone { get; }
        string EmailAddress { get; }
        long WorkspaceId { get; }
        IWorkspace GetWorkspace();
        ITreeEntry GetWorkspaceTreeEntry();
	}
}
