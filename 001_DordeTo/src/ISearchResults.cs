using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// The items found by a search
	/// </summary>
	[ComVisible(true)]
	public interface ISearchResults
	{
        int Total { get; }
        int Count { get; }
        int Offset { get; }
        ISearchItem Item(int index);
	}
}
