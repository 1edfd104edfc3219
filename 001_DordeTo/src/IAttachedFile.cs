using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// A file attached to a folder entry
	/// </summary>
	[ComVisible(true)]
	public interface IAttachedFile
	{
		/// <summary>
		/// The attachment id
		/// </summary>
		string FileId { get; }
		/// <summary>
		/// The file name
		/// </summary>
		string FileName { get; }
		/// <summary>
		/// The title of the entry holding the file
		/// </summary>
		string EntryTitle { get; }
		/// <summary>
		/// The address of the file
		/// </summary>
		string URL { get; }
		/// <summary>
		/// The time the file was last changed
		/// </summary>
		ITimestamp Modified { get; }
		/// <summary>
		/// The time the file was created
		/// </summary>
		ITimestamp Created { get; }
		/// <summary>
		/// The DataId of the entry holding the file
		/// </summary>
		long Id { get; }
	}
}
