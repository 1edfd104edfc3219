using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// An entry of the workspace tree
	/// </summary>
	[ComVisible(true)]
	public interface ITreeEntry
	{
        /// <summary>
        /// The binder id
        /// </summary>
        long Id { get; }
        /// <summary>
        /// The title shown for the entry
        /// </summary>
        string Title { get; }
	}
}
