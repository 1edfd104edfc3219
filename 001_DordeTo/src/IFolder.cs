using System.Runtime.InteropServices;
using System.Collections;

namespace DordeTo
{
	/// <summary>
	/// Interface to a folder
	/// </summary>
	[ComVisible(true)]
	public interface IFolder
	{
	    //if folder is rss enabled
	    string RssUrl { get;}
	    
	    //if the folder is iCal enabled
	    string iCalUrl { get;}
	    
        /// <summary>
        /// Response: The entries of the folder
        /// </summary>
        IEnumerable GetFolderEntries();
        
        /// <summary>
        /// Add a new entry to the folder by uploading a MIME file.
        /// </summary>
        /// <param name="mimepath">The file path to the mime data</param>
        /// <returns>The DataId of the new entry</returns>
        long AddMimeEntry(string mimepath);
        
        /// <summary>
        /// Add a new file entry to the folder.
        /// </summary>
        /// <param name="path">The file path to use.  Note: no switch checking, only use for document files.</param>
        /// <param name="name">The new file name</param>
        /// <returns>The DataId of the new entry</returns>
        long AddFileEntry(string path, string name);

        /// <summary>
        /// Add a new file entry to the folder.
        /// </summary>
        /// <param name="path">The file path to use.  Note: no switch checking, only use for document files.</param>
        /// <param name="name">The new file name</param>
        /// <returns>The new IAttachedFile instance</returns>
        IAttachedFile AddFileEntry2(string path, string name);
        
        /// <summary>
        /// Create a new subfolder off this folder
        /// </summary>
        /// <param name="name">The new folder name</param>
        /// <returns>The new folder instance</returns>
        IFolder AddChildFileFolder(string name);
	}
}
