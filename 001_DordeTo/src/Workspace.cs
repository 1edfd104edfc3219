/*
 * A workspace tree entry that can create a file folder beneath itself. AddChildFileFolder fetches
 * the server's template list and picks the first template named _folder_library. It creates a
 * binder from that template under this entry's Id, then reloads the new binder through the Teaming
 * object's tree lookup.
 */
using System;
using System.Xml;

namespace DordeTo
{
	internal class Workspace : TreeEntry, IWorkspace
	{
		public Workspace(Teaming service, XmlElement node)
			: base(service, node)
		{
		}
		
		//IWorkspace
        public IFolder AddChildFileFolder(string title)
        {
            //Get the folder template id
            TeamingServiceV1.TemplateCollection templates = null;
            int nFileArchiveId = 0;
            try
            {
            	templates = m_Teaming.Service.template_getTemplates("");
            }
            catch (Exception)
            {
            	throw;
            }
            
            if (templates != null)
            {
	            // A template entry that is null, or that throws while being read (such as a null
	            // name), is skipped; the loop stops at the first match.
	            for (int i = 0, c = templates.templates.GetLength(0); i < c; i++)
	            {
	            	try
	            	{
		            	TeamingServiceV1.TemplateBrief template = templates.templates[i];
		            	if (template != null)
		            	{
		            		if (template.name.Equals("_folder_library"))
		            		{
			                	nFileArchiveId = (int)template.id;
			                	break;
			                }
		                }
		            }
		            catch (Exception)
		            {
		            }
	            }
            }
            
            //Create a folder off of this workspace
            long newFolderId = 0;
            // If no matching template was found the id stays 0, so no binder is created and null
            // is returned.
            if (nFileArchiveId > 0)
            {
            	try
            	{
		            newFolderId = 
		            	m_Teaming.Service.template_addBinder("", Id, nFileArchiveId, title);
		        }
		        catch (Exception)
		        {
		        	throw;
		        }
		    }
		    IFolder newFolder = null;
            if (newFolderId > 0)
            {
                // A null lookup result stays null, but a non-Folder entry makes this cast throw.
                newFolder = (Folder)(m_Teaming.GetWorkspaceTreeEntry(newFolderId));
            }
            return newFolder;
        }	
	}
}
