using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A team workspace of the user
	/// </summary>
	[ComVisible(true)]
	public interface ITeam
	{
        string Title { get; }
        long BinderId { get; }
        ITeamMembers GetMembers();
        IWorkspace GetWorkspace();
        ITreeEntry GetWorkspaceTreeEntry();
	}
}
