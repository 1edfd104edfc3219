using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A folder entry found by a search
	/// </summary>
	[ComVisible(true)]
	public interface ISearchEntry : ISearchItem
	{
        string DocNumber { get; }
        int DocLevel { get; }
        string Url { get; }
	}
}
