using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// An item found by a search
	/// </summary>
	[ComVisible(true)]
	public interface ISearchItem
	{
        long Id { get; }
        long BinderId { get; }
        string DefinitionId { get; }
        string Title { get; }
        ITimestamp Created { get; }
        ITimestamp Modified { get; }
	}
}
