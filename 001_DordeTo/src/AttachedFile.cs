/*
 * Holds the details of one file attached to a folder entry. Folder fills the public fields when it
 * builds one per attachment, and consumers read them through the IAttachedFile properties.
 */
namespace DordeTo
{
	//
	// Wrapper around a FolderEntry
	//
    public class AttachedFile : IAttachedFile 
    {
		// Items that the consumer cares about
		public string _FileId;						// e.g. 37cb819f39134b5d0139134b5d88003b.1.1
		public string _FileName;
		public string _EntryTitle;
		public string _URL;
		/// <summary>
		/// Id of the entry that holds the file, not of the file itself.
		/// </summary>
		public long _Id;
        public Timestamp _Created;
        public Timestamp _Modified;

		public string FileId		{ get { return _FileId; } }
		public string FileName		{ get { return _FileName; } }
		public string EntryTitle	{ get { return _EntryTitle; } }
		public string URL			{ get { return _URL; } }
		public long Id				{ get { return _Id; } }
		public ITimestamp Modified	{ get { return _Modified; } }
		public ITimestamp Created	{ get { return _Created; } }
    }
}
