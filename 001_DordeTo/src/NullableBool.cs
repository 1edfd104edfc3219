using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A flag that may be left unset
	/// </summary>
	[ComVisible(true)]
	public enum NullableBool
	{
        Null = 0,
        True = 1,
        False = 2
	}
}
