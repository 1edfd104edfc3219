using System;
using System.Collections;
using System.Xml;
using System.IO;
using System.Web.Services.Protocols;
using DordeTo.TeamingServiceV1;

namespace DordeTo
{
	//
	// Wrapper around the Folder service
	//
    public class Folder : TreeEntry, IFolder
    {
        public Folder(Teaming service, XmlElement node) : base(service, node)
        {
        }

		public string RssUrl
		{
			get { return m_Node.GetAttribute("rss"); }
		}
		public string iCalUrl
		{
			get { return m_Node.GetAttribute("ical"); }
		}

		// The files attached to the entries of this folder, one AttachedFile each
		public IEnumerable GetFolderEntries()
		{
			ArrayList files = new ArrayList();

			FolderEntryCollection entries = m_Teaming.Service.folder_getEntries("", Id, 0, -1);
			if (entries != null && entries.entries != null)
			{
				foreach (FolderEntryBrief brief in entries.entries)
				{
					FolderEntry fe = m_Teaming.Service.folder_getEntry("", brief.id.Value, true, false);
					if (fe == null || fe.attachmentsField == null || fe.attachmentsField.attachments == null)
					{
						continue;
					}
					foreach (Attachment item in fe.attachmentsField.attachments)
					{
						AttachedFile af = NewAttachedFile(item, fe.id.Value);
						af._EntryTitle = fe.title;
						files.Add(af);
					}
				}
			}
			return files;
		}

		// The AttachedFile for one attachment of the entry with the given id
		private static AttachedFile NewAttachedFile(Attachment item, long entryId)
		{
			AttachedFile af = new AttachedFile();
			af._FileId = item.id;
			af._FileName = item.fileName;
			af._Id = entryId;
			// The principal from each modification or creation record is passed
			// for both principal arguments of Timestamp.
			af._Modified = new Timestamp(item.modification.date.Value, item.modification.principal, item.modification.principal);
			af._Created = new Timestamp(item.creation.date.Value, item.creation.principal, item.creation.principal);
			af._URL = item.href;
			return af;
		}

		// Add an entry to this folder
		public long AddEntry(string subj, string msg)
		{
			long rslt = 0;

			FolderEntry e = new FolderEntry();
			e.title = subj;
			e.description = new Description();
			e.description.format = 0;
			e.description.text = msg;
			e.parentBinderId = Id;

			try
			{
				rslt = m_Teaming.Service.folder_addEntry("", e, "");
			}
			catch (Exception ex)
			{
				throw ex;
			}
			return rslt;
		}
		// Add a file or folder item to a File Folder
		public IFolder AddChildFileFolder(string title)
		{
			TemplateCollection templates = null;
			int templateId = 0;

			try
			{
				templates = m_Teaming.Service.template_getTemplates("");
			}
			catch (Exception ex)
			{
				throw ex;
			}

			// Find the ID of the template that was requested by title
			if (templates != null)
			{
				int ti;
				int tc = templates.templates.GetLength(0);

				for (ti = 0; ti < tc; ti++)
				{
					try
					{
						TemplateBrief tb = templates.templates[ti];

						if (tb != null && tb.name.Equals("_folder_library"))
						{
							// Only the first template whose name is "_folder_library" is used. A
							// template that throws while being read is skipped.
							templateId = (int)tb.id.Value;
							break;
						}
					}
					catch (Exception ex)
					{
					}
				}
			}

			long newFolderId = 0;
			// Create a child folder of the required type
			if (templateId > 0)
			{
				try
				{
					newFolderId = m_Teaming.Service.template_addBinder("", Id, templateId, title);
				}
				catch (Exception e)
				{
					throw e;
				}
			}

			// Return the child folder, if it was created successfully
			if (newFolderId > 0)
			{
				// The new binder is looked up again through the tree so the caller gets a full
				// Folder wrapper.
				Folder newFolder = (Folder)m_Teaming.GetWorkspaceTreeEntry(newFolderId);

				return newFolder;
			}

			// Returns null when no library template was found; the service's exceptions are
			// passed on.
			return null;
		}
		// Add a mime encoded entry to this Folder
		public long AddMimeEntry(string mimePath)
		{
			long rslt = 0;

			// Read the mime-encoded file that was requested
			byte[] mimeBits = File.ReadAllBytes(mimePath);

			try
			{
				rslt = m_Teaming.Service.folder_addEntryAsMime("", Id, mimeBits);
			}
			catch (Exception ex)
			{
				throw ex;
			}
			return rslt;
		}
		// Add a file entry to this folder
		public long AddFileEntry(string path, string name)
		{
			long rslt = 0;

			// Make sure that the request was valid
			if (File.Exists(path))
			{
				FolderEntry e = new FolderEntry();

				// An empty or null name falls back to the file name from the path, for example
				// "report.pdf".
				if (name == null || name.Length < 1)
				{
					name = System.IO.Path.GetFileName(path);
				}
				e.title = name;
				e.parentBinderId = Id;

				//
				// File entries must have the _libraryEntry definitionId
				//
				DefinitionBrief db = m_Teaming.GetDefinitionByName("_libraryEntry");
				if (db != null)
				{
					// Without this definition the entry is created without a definitionId. This
					// leaves the file entry's type up to the server.
					e.definitionId = db.id;
				}

				// Read the requested file before the entry is made, so a file that can't be read
				// leaves no empty entry behind.
				byte[] fileBits = File.ReadAllBytes(path);

				// Create the folder entry to hold the file
				rslt = m_Teaming.Service.folder_addEntry("", e, "");

				// A zero result means no entry was created, so nothing is uploaded. A missing file
				// also returns zero.
				if (rslt != 0)
				{
					if (fileBits != null)
					{
						// Upload the file to the new entry
						try
						{
							m_Teaming.Service.folder_uploadFileAsByteArray("", rslt, "", e.title, fileBits);
						}
						catch (Exception ex)
						{
							// Failed upload, clean up
							m_Teaming.Service.folder_deleteEntry("", rslt);

							throw ex;
						}
					}
				}
			}
			return rslt;
		}

		//
		// This is a newer version of the Add file method that attempts to uniqueify the file
		// name if the name passed already exists.
		//
		public IAttachedFile AddFileEntry2(string path, string name)
		{
			AttachedFile af = null;

			// If the caller didn't give us a name to use we use the
			// name of the file being added
			if (name == null || name.Length < 1)
			{
				name = System.IO.Path.GetFileName(path);
			}

			//
			// See if we already have an entry in this folder with the name specified.
			// If so we'll need to fix it since we'd overwrite the existing file if we
			// called the above method.
			//
			int suffix = 0;
			FolderEntry existing = null;

			// See if we can find this file name
			try
			{
				// A fault from the service counts as "not found"; any other error is passed on.
				existing = m_Teaming.Service.folder_getEntryByFileName("", Id, name, false, false);
			}
			catch (SoapException ex)
			{
			}

			// If we found a base file name then look for variations
			string fileWithoutExt = null;
			string fileExt = null;
			if (existing != null)
			{
				fileWithoutExt = System.IO.Path.GetFileNameWithoutExtension(name);
				fileExt = System.IO.Path.GetExtension(name);
			}

			// Tries "name_1.ext", "name_2.ext" and so on until a lookup finds nothing. For
			// example, with "a.txt" and "a_1.txt" already taken, "a_2.txt" is used.
			while (existing != null)
			{
				// Try the next variation
				suffix++;
				existing = null;
				string nextName = fileWithoutExt + '_' + suffix.ToString() + fileExt;

				// Does this file already exist?
				try
				{
					existing = m_Teaming.Service.folder_getEntryByFileName("", Id, nextName, false, false);
				}
				catch (SoapException ex)
				{
				}

				if (existing == null)
				{
					// This file doesn't already exist
					name = nextName;
				}
			}

			// Add this file ...
			long rslt = AddFileEntry(path, name);

			// Build the result from the item that was created
			if (rslt > 0)
			{
				// Read back the JUST created entry (so we can get the original ID!
				FolderEntry fe = m_Teaming.Service.folder_getEntry("", rslt, false, false);

				if (fe != null)
				{
					// Find the the attachments field
					AttachmentsField af2 = fe.attachmentsField;

					if (af2 != null)
					{
						// Only the first attachment is read, since the entry was just created with
						// one uploaded file.
						Attachment item = af2.attachments[0];

						if (item != null)
						{
							af = NewAttachedFile(item, rslt);
						}
					}
				}
			}

			// Null if the upload produced no entry or the read-back had no attachment.
			return af;
		}
    }
}
