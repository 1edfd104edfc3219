using System;
using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A date with the user that made it
	/// </summary>
	[ComVisible(true)]
	public interface ITimestamp
	{
        DateTime Date { get; }
        string Name { get; }
        string Title { get; }
	}
}
