using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A page of the children of a binder with too many to list at once
	/// </summary>
	[ComVisible(true)]
	public interface IRange
	{
        /// <summary>
        /// The page number
        /// </summary>
        int Page { get; }
	}
}
