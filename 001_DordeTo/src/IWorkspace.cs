using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A workspace of the tree
	/// </summary>
	[ComVisible(true)]
	public interface IWorkspace
	{
        /// <summary>
        /// Create a new file folder off this workspace
        /// </summary>
        /// <param name="title">The new folder name</param>
        /// <returns>The new folder instance</returns>
        IFolder AddChildFileFolder(string title);
	}
}
