using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A file found by a search
	/// </summary>
	[ComVisible(true)]
	public interface ISearchFile
	{
        string FileId { get; }
        string FileName { get; }
        string EntryTitle { get; }
	}
}
