using System;
using System.Runtime.InteropServices;
using System.Collections;
using System.Collections.Generic;
using System.Text;
using System.Xml;
using System.Web;
using System.Web.Services.Protocols;
using System.Net;
using System.Net.Security;
using System.IO;
using System.Security.Cryptography.X509Certificates;

using Microsoft.Web.Services3.Security.Tokens;
using Microsoft.Web.Services3.Design;
using DordeTo.TeamingServiceV1;
          
namespace DordeTo
{
	/// <summary>
	/// A Teaming object represents the users connection to the Teaming server, as well as
	/// the website feature tree. The methods of this object handle the underlying Web
	/// service calls and data abstraction.
	/// </summary>
	[ComVisible(true)]
	public class Teaming : ITeaming
	{
		/// <summary>
		/// No error.
		/// </summary>
	    public const uint SUCCESS = 0x0;
		/// <summary>
		/// General error code.
		/// </summary>
	    public const uint ERROR_GENERAL = 0x1;
		/// <summary>
		/// Credentials error code.
		/// </summary>
	    public const uint ERROR_CREDENTIALS = 0x2;
		/// <summary>
		/// Workspace not found error code.
		/// </summary>
        public const uint ERROR_NO_BINDER_BY_ID = 0x3;
		
		/// <summary>
		/// Mask of all web error codes.
		/// </summary>
		public const uint ERROR_WEB = 0x10;
		/// <summary>
		/// Cannot locate site error code.
		/// </summary>
		public const uint ERROR_WEB_HOST = 0x11;
		/// <summary>
		/// Cannot connect ot site error code.
		/// </summary>
		public const uint ERROR_WEB_CONNECT = 0x12;
		/// <summary>
		/// Cannot receive data error code.
		/// </summary>
		public const uint ERROR_WEB_RECEIVE = 0x13;
		
		/// <summary>
		/// Mask of all http error codes.
		/// </summary>
		public const uint ERROR_HTTP = 0x20;
		/// <summary>
		/// Invalid address error code.
		/// </summary>
		public const uint ERROR_HTTP_PATH = 0x21;
		/// <summary>
		/// Too many redirects error code.
		/// </summary>
		public const uint ERROR_HTTP_REDIRECT = 0x22;
		/// <summary>
		/// Http sharing violation error code.
		/// </summary>
		public const uint ERROR_HTTP_CONFLICT = 0x23;
		/// <summary>
		/// Unauthorized http access error code.
		/// </summary>
		public const uint ERROR_HTTP_UNAUTHORIZED = 0x24;
		
		/// <summary>
		/// Mask of all soap specific error codes.
		/// </summary>
		public const uint ERROR_SOAP = 0x30;
		
		// The client's proxy to the server web service.
		protected string m_Url;
		protected string m_UserName;
		protected string m_Password;
		protected string m_AccessToken;
		
		//The client has direct authorization meaning not access through Single Sign-On
		protected bool m_IsDirectAuth;
		
		//The users top workspace, supply the key to the real root of the hierarchy.
		protected ITreeEntry m_Root;
		//The actual starting point for traversal
		protected long m_lRootBinderId;

		protected WebService m_TeamingProxy;
        protected CookieContainer m_Cookies;
        protected Dictionary<string, TeamingServiceV1.DefinitionBrief> m_DefsByName;
		
		/// <summary>
		/// Construct a instance of a teaming object
		/// </summary>
		public Teaming()
		{
			m_TeamingProxy = null;
			m_AccessToken = "";
			// Starts as direct auth; only the iChain and NAM login paths set it to false.
			m_IsDirectAuth = true;
			m_lRootBinderId = 0;
            m_Cookies = new CookieContainer();
            m_DefsByName = new Dictionary<string, TeamingServiceV1.DefinitionBrief>();
            // This replaces the process-wide certificate callback, so every HTTPS request in the
            // process goes through ValidateServerCertificate once a Teaming object exists.
            ServicePointManager.ServerCertificateValidationCallback = new
                RemoteCertificateValidationCallback(ValidateServerCertificate);		
		}		

        [DllImport("gwmsb1", CharSet = CharSet.Unicode)]
        private static extern int _AuthServerCertificates(String server, byte[] cert, int certSize, int caller);

        /// <summary>
        /// Any SSL policy error is passed to the native gwmsb1 check with the raw certificate
        /// bytes; the connection is accepted only when that call returns 0.
        /// </summary>
        public static bool ValidateServerCertificate(
        	  object sender,
              X509Certificate cert,
              X509Chain chain,
              SslPolicyErrors errs)
        {
			//Call the C library function to validate the certificate
			bool ok = (errs == SslPolicyErrors.None);
			
			if (!ok) 
			{
				ok = 0 == _AuthServerCertificates(null, cert.GetRawCertData(), cert.GetRawCertData().Length, 1);
			}
			
			return ok;
        }  
        
        /// <summary>
		/// A reference to the service instance used by the teaming object that allows access to the low level service methods.
		/// </summary>
		public WebService Service
		{
			get
			{
				return m_TeamingProxy;
			}
		}
        
        /// <summary>
		/// The url to the web server.
		/// </summary>
		public string URL
		{
		    get
		    {
		        return m_Url;
		    }
		}
		
		/// <summary>
		/// The username.
		/// </summary>
		public string UserName
		{
			get
			{
				return m_UserName;
			}
		}

		/// <summary>
		/// The password string.
		/// </summary>
		public string Password
		{
			get
			{
				return m_Password;
			}
		}
		
		/// <summary>
		/// True if the connection is using direct authentication.  Here meaning via user name and password.
		/// </summary>
		public bool IsDirectAuth
		{
			get
			{
				return m_IsDirectAuth;
			}
		}

		/// <summary>
		/// Internal use, maps a GroupWise Teaming Id to an xml tree that corresponds to
		/// the hierarchical location of the feature in the website.
		/// </summary>
		/// <param name="id">
		///  The id of the feature in question.
		/// </param>
		/// <param name="depth">
		///  The depth of the tree to retrieve, relative to the start node.
		/// </param>
		/// <returns>
		///  An Xml document representing the feature's tree.
		/// </returns>
		protected XmlDocument GetWorkspaceTreeXml(long id, int depth)
		{
		    XmlDocument ret = null;
		    string xml = null;
		    
		    Exception ex = null;
		    try
		    {
				xml = m_TeamingProxy.search_getWorkspaceTreeAsXML(m_AccessToken, id, depth, "");
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }

		    if (ex != null)
		    {
		        // On failure the exception is passed through ResolveException, which may log in
		        // through a redirect or portal; the call is repeated once only when that returns
		        // SUCCESS, otherwise the original exception is rethrown.
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
		            xml = m_TeamingProxy.search_getWorkspaceTreeAsXML(m_AccessToken, id, depth, "");
		        }
		        else
		        {
		            throw ex;
		        }
		    }
		    
            ret = new XmlDocument();
            
            if (xml != null)
            {
                ret.LoadXml(xml);

                //see what comes from this, it requires access to the top node
                if (ret.SelectNodes("/root/child[@type='range']").Count > 0)
                {
                    xml = m_TeamingProxy.search_getWorkspaceTreeAsXML("", id, -1, "");
                    ret.LoadXml(xml);
                    foreach (XmlElement root in ret.SelectNodes("/root/child"))
                    {
                        List<XmlElement> children = new List<XmlElement>();
                        foreach (XmlElement node in root.ChildNodes)
                        {
                            children.Add(node);
                        }
                        foreach (XmlElement node in children)
                        {
                            root.RemoveChild(node);
                        }
                    }
                }
            }
			
			return ret;
		}
		
		/// <summary>
		/// Return a feature by a featureId.  Feature is an object that has an
		/// association with a particular GroupWise content type.
		/// </summary>
		/// <param name="id">
		///  The feature id.
		/// </param>
		public ITreeEntry GetWorkspaceTreeEntry(long id)
		{
		    ITreeEntry ret = null;
		    //Grab just the node of interest
			XmlDocument xdTree = GetWorkspaceTreeXml(id, 0);//Just the entry
			
			//find the root node
			string xpath = "//node()[@id=" + id.ToString() + "]";
			XmlNode node = xdTree.SelectSingleNode(xpath);
			
			XmlElement el = (XmlElement)node;
			if (el != null)
			{
		        ret = TreeEntry.Create(this, el);
		    }
		    return ret;
		}
		
		/// <summary>
		/// Returns the users top level workspace.
		/// </summary>
		public ITreeEntry RootEntry
		{
		    get
		    {
		        if (m_Root == null)
		        {
		            m_Root = GetWorkspaceTreeEntry(RootBinderId);
		        }
		        return m_Root;
		    }
		}
		
		/// <summary>
		/// Retrieve the root binder id, or the top of the hierarchy.
		/// </summary>
		protected long RootBinderId
		{
		    get
		    {
		        // Zero means not yet fetched; if the server call fails, 1 is cached and used as
		        // the top binder from then on.
		        if (m_lRootBinderId == 0)
                {
				    try
				    {
				        //Get top binder
					    m_lRootBinderId = m_TeamingProxy.binder_getTopWorkspaceId(m_AccessToken);
				    }
				    catch (Exception)
				    {
				        m_lRootBinderId = 1;
				    }
                }
		        return m_lRootBinderId;
		    }
		    
		}

		protected void AddNodesToList(ArrayList list, XmlElement parent, int iCurDepth, int iMaxDepth)
		{
		    foreach (XmlElement node in parent.ChildNodes)
            {
                list.Add(TreeEntry.Create(this, node));
                
                // A negative maximum depth means no limit; otherwise recursion stops once the
                // current depth reaches the maximum.
                if ((iMaxDepth < 0) || ((iCurDepth + 1) <= iMaxDepth))
                {
                    AddNodesToList(list, node, iCurDepth + 1, iMaxDepth);
                }
            }
		}
		
		/// <summary>
		/// Get the users tree of features from the starting location up to the depth limit.
		/// </summary>
		/// <param name="id">
		///  The starting feature id.  Other tree entries are siblings to this node and 
		///  its descendents.
		/// </param>
		/// <param name="depth">
		///  The depth of the that to return.  0 is just the current id's feature, 1 is
		///  one level deep.
		/// </param>
		/// <returns>
		///  An Enumerable object containing ITreeEntry objects.  An ITreeEntry object
		///  corresponds to the GroupWise Teaming feature.
		/// </returns>
		public IEnumerable GetWorkspaceTree(long id, int depth)
		{
		    ArrayList list = new ArrayList();
			
			XmlDocument xdTree = GetWorkspaceTreeXml(id, depth);
			
			//find the root node
			string xpath = "//node()[@id=" + id.ToString() + "]";
			XmlNode node = xdTree.SelectSingleNode(xpath);
			
			XmlElement el = (XmlElement)node;
			if (el != null)
            {
            	if (depth == 0)
            	{
            		list.Add(TreeEntry.Create(this, el));
            	}
            	else
            	{
                	// Depth 0 returns the start node itself; any other depth returns only its
                	// descendants, starting at level 1, without the start node.
                	AddNodesToList(list, el, 1, depth);
                }
            }
			
			return list;
		}

        /// <summary>
        /// Creates a new folder under a workspace.
        /// </summary>
        /// <param name="title">The new workspace title</param>
        /// <param name="ParentFolderId">The parent workspace or folder.</param>
        /// <param name="configId">The id of the configuration that specifies the layout of the folder</param>
        public long AddBinder(string title, int ParentFolderId, int configId)
        {
            return m_TeamingProxy.template_addBinder(m_AccessToken, 
            			ParentFolderId, configId, title);
        }   

        /// <summary>
        /// Returns the users in the teaming server
        /// </summary>
        /// <param name="iFirstEntry">The first user to return</param>
        /// <param name="nMaxEntries">The max match count.</param>
        /// <returns>The collection of user objects</returns>
		public IEnumerable GetUsers(int iFirstEntry, int nMaxEntries)
        {
            ArrayList all = new ArrayList();
            
            TeamingServiceV1.UserCollection users = null;
            
            Exception ex = null;
		    try
		    {		    
                users = m_TeamingProxy.profile_getUsers(m_AccessToken, false, iFirstEntry, nMaxEntries);
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }
            
		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
	                users = m_TeamingProxy.profile_getUsers(m_AccessToken, false, iFirstEntry, nMaxEntries);
		        }
		        else
		        {
		            throw ex;
		        }
            }            

            // Both calls can leave users null only if the service returns null, in which case this
            // loop throws.
            foreach(TeamingServiceV1.UserBrief u in users.users)
            {
                all.Add(new UserBrief(this, u));
            }
            
            return all;
        }
        
		/// <summary>
		/// Get a users team members
		/// </summary>
		/// <param name="iWorkspaceId">The workspace id</param>
		/// <returns>An ITeamMembers object</returns>
        public ITeamMembers GetTeamMembers(long iWorkspaceId)
        {
			TeamingServiceV1.TeamMemberCollection team = null;
			TeamMembers members = null;

            Exception ex = null;
		    try
		    {		    
                team = m_TeamingProxy.binder_getTeamMembers(m_AccessToken, iWorkspaceId, true, 0, -1);
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }
            
		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
	                team = m_TeamingProxy.binder_getTeamMembers(m_AccessToken, iWorkspaceId, true, 0, -1);
		        }
		        else
		        {
		            throw ex;
		        }
            }            

            members = new TeamMembers(this, team);
			
			return members;
        }
        
        /// <summary>
        /// Get a users teams
        /// </summary>
        /// <returns>An IEnumerable set of ITeam</returns>
        public IEnumerable GetMyTeams()
        {
            ArrayList all = new ArrayList();
            
            TeamingServiceV1.TeamCollection teams = null;
            
		    Exception ex = null;
		    try
		    {		    
                teams = m_TeamingProxy.search_getTeams(m_AccessToken);
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }
            
		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
	                teams = m_TeamingProxy.search_getTeams(m_AccessToken);
		        }
		        else
		        {
		            throw ex;
		        }
            }            

            foreach(TeamingServiceV1.TeamBrief t in teams.teams)
            {
                all.Add(new Team(this, t));
            }
            
            return all;
        }
        
        /// <summary>
        /// Get the favorites or shortcuts
        /// </summary>
        /// <returns>An IEnumerable set of ITreeEntries represening the features</returns>
        public IEnumerable GetMyFavorites()
        {
            ArrayList all = new ArrayList();
            
            TeamingServiceV1.BinderBrief[] favs = null;
            
            Exception ex = null;
		    try
		    {		    
                favs = m_TeamingProxy.profile_getFavorites(m_AccessToken);
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }
            
		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
	                favs = m_TeamingProxy.profile_getFavorites(m_AccessToken);
		        }
		        else
		        {
		            throw ex;
		        }
            }            

            if (favs != null)
            {
		        ITreeEntry f; 
		        TreeEntry te;
	            // Each favourite costs one extra tree request, and its title is replaced with the
	            // favourite's title when the entry is a TreeEntry.
	            foreach(TeamingServiceV1.BinderBrief b in favs)
	            {
	                f = GetWorkspaceTreeEntry((long)(b.id));
	                if (f is TreeEntry)
	                {
						te = (TreeEntry)f;
						te.Title = b.title;
	                }
	                all.Add(f);
	            }
	        }
            
            return all;
        }   
        
        /// <summary>
        /// Get a user by id.
        /// </summary>
        /// <param name="iUserId">The user id</param>
        /// <returns>The user object</returns>
		public IUser GetUser(long iUserId)
        {
            Exception ex = null;
			TeamingServiceV1.User user = null;
		    try
		    {		    
                user = m_TeamingProxy.profile_getUser(m_AccessToken, iUserId, false);
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }

		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
	                user = m_TeamingProxy.profile_getUser(m_AccessToken, iUserId, false);
		        }
		        else
		        {
		            throw ex;
		        }
            }            

            return new User(this, user);
        }
        
        /// <summary>
        /// Get a user by user name.
        /// </summary>
        /// <param name="username">The user name</param>
        /// <returns>The user object</returns>
        public IUser GetUserByName(string username)
        {
			TeamingServiceV1.User user = null;
		    Exception ex = null;
		    try
		    {		    
                user = m_TeamingProxy.profile_getUserByName(m_AccessToken, username, false);
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }

		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
	                user = m_TeamingProxy.profile_getUserByName(m_AccessToken, username, false);
		        }
		        else
		        {
		            throw ex;
		        }
            }            
            
            return new User(this, user);
        }
        
        /// <summary>
        /// Get a definition id from the site by the name
        /// </summary>
        /// <param name="name">
        /// The definition name such as __definition_blog
        /// </param>
        /// <returns>
        /// The id of the definition in the teaming database
        /// </returns>
        public string GetDefinitionIdByName(string name)
        {
        	string definitionId = "";
        	TeamingServiceV1.DefinitionBrief def = GetDefinitionByName(name);
		    if (def != null)
		    {
		    	definitionId = def.id;
		    }
		    
		    return definitionId;
        }        
        
        /// <summary>
        /// Get a definition object from the site by the name
        /// </summary>
        /// <param name="name">
        /// The definition name such as __definition_blog
        /// </param>
        /// <returns>
        /// The definition object in the teaming database
        /// </returns>
        public TeamingServiceV1.DefinitionBrief GetDefinitionByName(string name)
        {
        	TeamingServiceV1.DefinitionBrief def = null;
        	// Definitions are cached by name for the life of this object; a null result is not
        	// cached, so lookups for unknown names hit the server every time.
        	if (m_DefsByName.ContainsKey(name))
        	{
        		def = m_DefsByName[name];
        	}
        	else
        	{
				def = m_TeamingProxy.definition_getDefinitionByName(m_AccessToken, name);
				if (def != null)
				{
					m_DefsByName.Add(name, def);
				}
			}
		    return def;
        }

        /// <summary>
        /// Get a folder entry as an MIME file
        /// </summary>
        /// <param name="entryId">
        /// The DataId of the folder entry
        /// </param>
        /// <param name="filePath">
        /// The path to download the MIME file to
        /// </param>
        /// <param name="getAttach">
        /// True to append the attachments to the end of the MIME file
        /// </param>
        public void GetEntryAsMime(long entryId, string filePath, bool getAttach)
        {
			byte[] mime = null;
            Exception ex = null;
		    try
		    {		    
                mime = m_TeamingProxy.folder_getEntryAsMime(m_AccessToken, entryId, getAttach);
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }
            
		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
	                mime = m_TeamingProxy.folder_getEntryAsMime(m_AccessToken, entryId, getAttach);
		        }
		        else
		        {
		            throw ex;
		        }
            }            
            
            if (mime != null)
            {
	            File.WriteAllBytes(filePath, mime);
	        }
        }
        
        /// <summary>
        /// Get a folder entry attachment
        /// </summary>
        /// <param name="entryId">
        /// The DataId of the folder entry
        /// </param>
        /// <param name="fileId">
        /// The attachment id to download
        /// </param>
        /// <param name="downloadPath">
        /// The file path to the save location
        /// </param>
        public void GetEntryAttachment(long entryId, string fileId, string downloadPath)
        {
			byte[] file = null;
		    Exception ex = null;
		    try
		    {		    
                file = m_TeamingProxy.folder_getAttachmentAsByteArray(
                	m_AccessToken, entryId, fileId);
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }
            
		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
	                file = m_TeamingProxy.folder_getAttachmentAsByteArray(
	                						m_AccessToken, entryId, fileId);
		        }
		        else
		        {
		            throw ex;
		        }
            }
            
            if (file != null)
            {
	            File.WriteAllBytes(downloadPath, file);
	        }
        }

		public ISearchResults Search(string query, int offset, int maxresults)
		{
		    ISearchResults ret = null;
			string xml = null;
		    Exception ex = null;
		    try
		    {		    
		        xml = m_TeamingProxy.search_search(m_AccessToken,
					query, offset, maxresults);	   
			}            
            catch (Exception e)
            {        
            	ex = e;     	
            }
            
		    if (ex != null)
		    {
		        uint iEx = ResolveException(ex);
		        if (iEx == SUCCESS)
		        {
			        xml = m_TeamingProxy.search_search(m_AccessToken,
							query, offset, maxresults);	   
		        }
		        else
		        {
		            throw ex;
		        }
            }            
          
		    if (xml != null)
			{
			    ret = new XmlSearchResults(xml);
			}
			return ret;
		}
		
		public string GetFileEntryUrl(long idFolder, string idFile)
		{
	    	TeamingServiceV1.FolderEntry entry = null;
	        
	        try
	        {
		        // The entry is fetched with an empty token and any error is ignored, so a failed
		        // lookup just returns null.
		        entry = m_TeamingProxy.folder_getEntry("", idFolder,
		       		false, false);
		    }
		    catch (Exception)
		    {
		    }
		    
		    if (entry != null)
		    {
			    //Walk the trees to each branch
			    TeamingServiceV1.AttachmentsField atf = entry.attachmentsField;
			    if (atf != null)
			    {
			        //Walk the tree to each leaf
			        int iLength = atf.attachments.GetLength(0);
			        for (int j = 0; j < iLength; j++)
			        {
			        	TeamingServiceV1.Attachment file = atf.attachments[j];
			        	if (file.id == idFile)
			        	{
			        		return file.href;
			        	}
			        }
				}
			}
			return null;
		}

		public ulong GetFileEntrySize(long idFolder, string idFile)
		{
	    	TeamingServiceV1.FolderEntry entry = null;
	        
	        try
	        {
		        // Same lookup as GetFileEntryUrl; 0 is returned both for a missing attachment and
		        // for a failed request.
		        entry = m_TeamingProxy.folder_getEntry("", idFolder,
		       		false, false);
		    }
		    catch (Exception)
		    {
		    }
		    
		    if (entry != null)
		    {
			    //Walk the trees to each branch
			    TeamingServiceV1.AttachmentsField atf = entry.attachmentsField;
			    if (atf != null)
			    {
			        //Walk the tree to each leaf
			        int iLength = atf.attachments.GetLength(0);
			        for (int j = 0; j < iLength; j++)
			        {
			        	TeamingServiceV1.Attachment file = atf.attachments[j];
			        	if (file.id == idFile)
			        	{
			        		return (ulong)file.length;
			        	}
			        }
				}
			}
			return 0;
		}

		/// <summary>
		/// Sets up the connection to the web server and checks the user's access.
		/// </summary>
		/// <param name="url"> 
		/// The url to the web server.
		/// </param>
		/// <param name="username">
		/// The user logon name.
		/// </param>
		/// <param name="password">
		/// The password.
		/// </param>
		/// <returns>
		/// An object error code, one of the public error mask constants.
		/// </returns>
		public uint Init(string url, string username, string password)
		{
		    m_UserName = username;
		    m_Password = password;
		    
  		    Uri test = null;
            try
            {
                test = new Uri(url);
            }
            catch (UriFormatException)
            {
                if (url.IndexOf("://") < 0)
                {
                    url = "https://" + url;
                }
            }
            
			//make sure this is a good web url           
			try
            {
            	test = new Uri(url);
            	UriBuilder ub = new UriBuilder(test);
            	// A bare host gets the default service path; a path ending in "Facade" has that
            	// segment replaced, so "/ssf/ws/Facade?wsdl" becomes "/ssf/ws/TeamingServiceV1"
            	// with the query removed.
            	if ((test.Segments.Length == 0) || 
            		((test.Segments.Length == 1) && (test.Segments[0] == "/")))
    		    {
            		ub.Path = "/ssf/ws/TeamingServiceV1";
            	}
            	else if ((test.Segments.Length > 0) && 
            		(test.Segments[test.Segments.Length - 1] == "Facade"))
    		    {
            		StringBuilder path = new StringBuilder();
            		for (int i = 0; i < (test.Segments.Length - 1); i++)
            		{
                		path.Append(test.Segments[i]);
            		}
            		path.Append("TeamingServiceV1");
            		ub.Path = path.ToString();
            		if (ub.Query == "?wsdl")
            		{
            			ub.Query = "";
            		}
            	}
            	m_Url = ub.Uri.ToString();
            }
            catch (UriFormatException)
            {
            	m_Url = url;
            }
	            			  

			// The proxy and its WS-Security policy are built only once; later calls reuse it and
			// just update the URL and credentials.
			if (m_TeamingProxy == null)
			{
				m_TeamingProxy = new WebService();

                Policy policy = new Policy(
                    new RequireActionHeaderAssertion(), 
                    new UsernameOverTransportAssertion());

                m_TeamingProxy.SetPolicy(policy);
			}
			
			m_TeamingProxy.Url = m_Url;	
			
			
			//Share cookies with iChain SSO Single Sign-On
			m_TeamingProxy.CookieContainer = m_Cookies;
			
		    UsernameToken token = null;

            // The policy uses username over transport, so the password is sent in plain text
            // inside the token and depends on the HTTPS channel.
            PasswordOption option = PasswordOption.SendPlainText;

			token = new UsernameToken(m_UserName, m_Password, option);

            m_TeamingProxy.SetClientCredential<UsernameToken>(token);
		    
            uint ret = TryConnection();
            
            // On a failed connection the proxy is disposed and cleared, so the next Init builds a
            // new one.
            if (ret != SUCCESS)
            {
		        m_TeamingProxy.Dispose();
		        m_TeamingProxy = null;
		    }
		    
		    return ret;
		}
		
		/// <summary>
		/// Maps a C# exception to a protocol independent error code.
		/// </summary>
		/// <param name="ex">
		/// A managed exception.
		/// </param>
		/// <returns> error code.
		/// </returns>
		protected uint ExceptionToErrorCode(Exception ex)
		{
			uint ret = ERROR_GENERAL;
		    if (ex is WebException)
		    {
		        WebException wex = (WebException)ex;
		        switch (wex.Status)
		        {
		            case WebExceptionStatus.ProtocolError:
                        if (wex.Response is HttpWebResponse)
                        {
                            HttpWebResponse httpResp = (HttpWebResponse)wex.Response;
                            switch (httpResp.StatusCode)
                            {
                                case HttpStatusCode.NotFound:
                                    ret = ERROR_HTTP_PATH;
                                    break;
                                // Only 302 Found counts as a redirect; other 3xx codes map to the
                                // general ERROR_HTTP.
                                case HttpStatusCode.Found:
                                    ret = ERROR_HTTP_REDIRECT;
                                    break;
                                case HttpStatusCode.Conflict:
                                    ret = ERROR_HTTP_CONFLICT;
                                    break;
                                case HttpStatusCode.Unauthorized:
                                    ret = ERROR_HTTP_UNAUTHORIZED;
                                    break;
                                default:
                                    ret = ERROR_HTTP;
                                    break;
                            }
                        }
                        else
                        {
                            ret = ERROR_HTTP;
                        }
		                break;
		            case WebExceptionStatus.NameResolutionFailure:
		                ret = ERROR_WEB_HOST;
		                break;
		            case WebExceptionStatus.ConnectFailure:
		                ret = ERROR_WEB_CONNECT;
		                break;
		            case WebExceptionStatus.ReceiveFailure:
		                ret = ERROR_WEB_RECEIVE;
		                break;
		            default:
		                ret = ERROR_WEB;
		                break;
		        }
		    }
		    else if (ex is SoapException)
 		    {
 		        string msg = ex.Message;
 		        // SOAP faults are classified by text in the fault message, so the mapping depends
 		        // on the server's exception names.
 		        if (msg.Contains("org.apache.ws.security.WSSecurityException"))
 		        {
 		            ret = ERROR_CREDENTIALS;
 		        }
 		        else if (msg.Contains("NoBinderByTheIdException"))
 		        {
 		            ret = ERROR_NO_BINDER_BY_ID;
 		        }
		        else
		        {
		            ret = ERROR_SOAP;
		        }
		    }
		    else
		    {
	            ret = ERROR_GENERAL;
		    }
		    return ret;
		}
		
		/// <summary>
		/// Maps an exception to an error condition.  Handles redirects.
		/// </summary>
		/// <param name="ex">
		/// The exception to process.
		/// </param>
		/// <returns>
		/// The error code.
		/// </returns>
		protected uint ResolveException(Exception ex)
		{
		    uint ret = SUCCESS;
		    if (ex != null)
		    {
		        string location = null;
		        
		        ret = ExceptionToErrorCode(ex);
		        
		        if (ret == ERROR_HTTP_REDIRECT)
		        {
			        // This cast is safe because ERROR_HTTP_REDIRECT is only produced from a
			        // WebException that carries an HttpWebResponse.
			        WebException wex = (WebException)ex;
			        HttpWebResponse httpResp = (HttpWebResponse)wex.Response;
			        location = httpResp.Headers["Location"];
			        
			        if (location != null)
			        {
			            ret = HandleAuthRedirect(location);
			        }
			    }
				else if (ret == ERROR_HTTP_UNAUTHORIZED)
				{			
					ret = TryNamLogin(null);
			    }
		    }
		    return ret;
		}
		
		/// <summary>
		/// Attempt to connect to the web site through the server proxy.
		/// </summary>
		/// <returns> error code.</returns>
		protected uint TryConnection()
		{
		    uint ret = ERROR_GENERAL;
		    
		    Exception exFirst = null;
			// Binder 1 is probed first; a missing-binder fault means the site has another top
			// workspace, so its id is fetched instead.
			long nFirstCheck = 1;
		    
		    //Ordinary check for user access
		    try
		    {
				m_TeamingProxy.search_getWorkspaceTreeAsXML(
					m_AccessToken, nFirstCheck, 1, "");
				ret = SUCCESS;
			}            
            catch (Exception ex)
            {        
            	exFirst = ex; 
            	ret = ExceptionToErrorCode(ex);       	
            }
            
		    //if you hit the wrong discussion forum url, this return say no top binder found
		    if (ret == ERROR_NO_BINDER_BY_ID)
		    {
		        try
		        {
			        nFirstCheck = m_TeamingProxy.binder_getTopWorkspaceId(m_AccessToken);
			        ret = SUCCESS;
		        }            
		        catch (Exception ex)
		        {
		        	ret = ExceptionToErrorCode(ex);
		        }
		    }
		    else if (exFirst != null)
		    {
		        ret = ResolveException(exFirst);
		        
		        if (ret == SUCCESS)
		        {
			        try
			        {
			        	//Check for top binder access
              			nFirstCheck = m_TeamingProxy.binder_getTopWorkspaceId(m_AccessToken);
              			ret = SUCCESS;
				    }            
				    catch (Exception ex)
				    {
				    	//Fall back to the default
				    	nFirstCheck = 1;
				    	ret = ExceptionToErrorCode(ex);
				    }
				    
				    // When the top workspace id cannot be read, the tree call against binder 1
				    // decides success, since the user may still be able to browse.
				    if (ret != SUCCESS)
				    {
				        //Assume it is just a permissions issue and try to do work
						try
			            {
							m_TeamingProxy.search_getWorkspaceTreeAsXML(
								m_AccessToken, nFirstCheck, 1, "");
							ret = SUCCESS;
						}            
						catch (Exception ex)
						{        
							ret = ExceptionToErrorCode(ex);       	
						}
					}
				}
			}
		    return ret;
		}
		
		public bool SetCookie(Cookie c, Uri uri)
		{
	        UriBuilder urlClient = new UriBuilder();
	        urlClient.Scheme = uri.Scheme;
	        // A leading dot in the cookie domain is removed before it is used as a host.
	        if (c.Domain.IndexOf(".") == 0)
	        {
	            urlClient.Host = c.Domain.Substring(1);
	        }
	        else
	        {
	            urlClient.Host = c.Domain;
	        }
		    if (c.Port.Length > 0)
		    {
		        urlClient.Port = int.Parse(c.Port);
		    }
		    
			string sCookie = c.ToString();
		    if (c.Path.Length > 0)
		    {   
		        sCookie += "; Path=" + c.Path;
		    }
		    
		    // The cookie is written into the WinINet store for the given URL, so browser controls
		    // in the process share the session.
		    return InternetSetCookie(uri.ToString(), null, sCookie);
		}
		
		[DllImport("wininet.dll", CharSet = CharSet.Auto, SetLastError = true)]
        public static extern bool InternetSetCookie(string lpszUrlName,
                                                      string lpszCookieName,
                                                      string lpszCookieData);
      
        public void SetCookies()
        {
	        //Update browser cookie container
	        Uri uriTmp = new Uri(m_Url);
	        CookieCollection cookies = m_Cookies.GetCookies(uriTmp);
	        foreach (Cookie c in cookies)
	        {
	            if (!c.Expired)
	            {
		            SetCookie(c, uriTmp);
		        }
		    }
		}
      
        public string GetCookies()
        {
            string sCookies = "";
	        Uri uriTmp = new Uri(m_Url);
	        CookieCollection cookies = m_Cookies.GetCookies(uriTmp);
	        foreach (Cookie c in cookies)
	        {
	            if (!c.Expired)
	            {
	            	sCookies = sCookies + "(Name=" + c.Name
	            		+ ",Value=" + c.Value
	            		+ ",Path=" + c.Path
	            		+ ",Domain=" + c.Domain + ")";
		        }
		    }
		    
		    return sCookies;
		}
		
		protected uint TryiChainLogin(string redirect)
        {
            uint ret = ERROR_GENERAL;

            UriBuilder authUri = new UriBuilder(redirect);
            // The form is posted to "auth-up" under the redirect path, and redirects are turned
            // off so the Location header can be inspected.
            authUri.Path += "auth-up";
            authUri.Query = "";
            
            WebRequest webRequest = WebRequest.Create(authUri.Uri) ;
            
            // The URL is set back to scheme and host with no port or path after the request has
            // been created; that value is sent as the form's "url" field.
            authUri.Port = -1;
            authUri.Path ="";
            
            ((HttpWebRequest)webRequest).CookieContainer = m_Cookies;
            
            webRequest.ContentType = "application/x-www-form-urlencoded" ;
            webRequest.Method = "POST" ;
            ((HttpWebRequest)webRequest).AllowAutoRedirect = false;
                         
            string form = "context={0}&url={1}&proxypath={2}&username={3}&password={4}";
            string context = "default";
            string proxypath = "reverse";
            object[] oParms = new object[]{ context, authUri.ToString(),
            				 proxypath, HttpUtility.UrlEncode(UserName), HttpUtility.UrlEncode(Password)}; 
            string s = String.Format(form, oParms);
            
            byte[] bytes = System.Text.Encoding.ASCII.GetBytes(s);
            webRequest.ContentLength = bytes.Length;
            Stream postData = webRequest.GetRequestStream() ;
            postData.Write(bytes, 0, bytes.Length) ;
            postData.Close() ;
            HttpWebResponse webResponse = (HttpWebResponse)webRequest.GetResponse() ;
            if (webResponse != null)
            {
	            redirect = webResponse.Headers["Location"];
	            if (redirect != null)
	            {
	            	// Login counts as successful only when the response redirects to ICSIBroker
	            	// and sets cookies; anything else is treated as bad credentials.
	            	if (redirect.Contains("ICSIBroker"))
	            	{
			            if (webResponse.Cookies.Count > 0)
			            {
					        foreach (Cookie c in webResponse.Cookies)
					        {
					            SetCookie(c, authUri.Uri);
					        }
			                ret = SUCCESS;
			                m_IsDirectAuth = false;
			            }
			            else
			            {
			                ret = ERROR_CREDENTIALS;
			            }
				    }
	                else
	                {
	                    ret = ERROR_CREDENTIALS;
	                }
	            }
	            else
	            {
	            	ret = ERROR_CREDENTIALS;
	            }
	            webResponse.Close();
	        }
            return ret;
        }
		
		protected uint TryNamLogin(string redirect)
        {
            uint ret = ERROR_GENERAL;
            
            //Construct a Web request to invoke the Web service.
            UriBuilder authUri = new UriBuilder(URL);
            authUri.Query = "wsdl";
            WebRequest webRequest = WebRequest.Create(authUri.Uri) ;
            ((HttpWebRequest)webRequest).CookieContainer = m_Cookies;
			
			// Basic authentication sends user:password encoded as ASCII Base64, for example "a:b"
			// becomes "YTpi".
			string authInfo = String.Format("{0}:{1}", UserName, Password);
			
			byte[] authBytes = System.Text.Encoding.ASCII.GetBytes(authInfo);

			string authBase64 = System.Convert.ToBase64String(authBytes);
			
			//Set the authorization headers to include the encoded username and password.
			webRequest.Headers.Add("Authorization", "Basic " + authBase64);
            
            HttpWebResponse webResponse = null;
            
            try
            {
	            webResponse = (HttpWebResponse)webRequest.GetResponse() ;
	            if (webResponse != null)
	            {
					webResponse.Close();
					m_IsDirectAuth = false;
					SetCookies();
		           
	                ret = SUCCESS;
	            }
	        }
	        catch (Exception ex)
	        {
		    	ret = ExceptionToErrorCode(ex);
		    	// A 401 on this request means the credentials were rejected, so it is reported as
		    	// ERROR_CREDENTIALS.
		    	if (ret == ERROR_HTTP_UNAUTHORIZED)
		    	{
		    		ret = ERROR_CREDENTIALS;
		    	}
        	}
        	
            return ret;
        }  
        
		public uint DoWebsiteAuth()
        {
            uint ret = SUCCESS;
            
            UriBuilder authUri = new UriBuilder(m_Url);
            authUri.Path = "/ssf/s/portalLogin";
            authUri.Query = "";
            
            WebRequest webRequest = WebRequest.Create(authUri.Uri) ;
            webRequest.Credentials = CredentialCache.DefaultCredentials;
            ((HttpWebRequest)webRequest).CookieContainer = m_Cookies;
            
            webRequest.ContentType = "application/x-www-form-urlencoded" ;
            webRequest.Method = "POST" ;
            string form = "j_username={0}&j_password={1}&okBtn=OK";
            object[] oParms = new object[]{HttpUtility.UrlEncode(UserName), HttpUtility.UrlEncode(Password)}; 
            string s = string.Format(form, oParms);
            
			
            byte[] outBytes = System.Text.Encoding.ASCII.GetBytes(s);
            webRequest.ContentLength = outBytes.Length;
            Stream postData = webRequest.GetRequestStream() ;
            postData.Write(outBytes, 0, outBytes.Length) ;
            postData.Close() ;
            HttpWebResponse webResponse = (HttpWebResponse)webRequest.GetResponse() ;
            if (webResponse != null)
            {		
       	        // Success is judged by cookies held for the portal URL after the post, not by the
       	        // response status.
       	        CookieCollection cookies = m_Cookies.GetCookies(authUri.Uri);
		        if ((cookies != null) && (cookies.Count > 0))
		        {
			        foreach (Cookie c in cookies)
			        {
			            SetCookie(c, authUri.Uri);
			        }
			        ret = SUCCESS;
			    }   
			    else
			    {
					//Missing cookies returned in the response
					ret = ERROR_CREDENTIALS;				    
			    }
	            webResponse.Close();
	        }
            return ret;
        }	

		protected void ClearWebsiteAuthCookie()
        {
	        CookieCollection cookies = 
	        	m_Cookies.GetCookies(new Uri(URL));
	        foreach (Cookie c in cookies)
	        {
	            // Expiring JSESSIONID forces a new website session for the next request.
	            if (c.Name == "JSESSIONID")
	            {
		            c.Expired = true;
		        }
		    }
		}
		
		public uint HandleAuthRedirect(string redirect)
        {
            uint ret = ERROR_HTTP_REDIRECT;
      		if (redirect.Contains("ICSLogin"))
      		{
                ret = TryiChainLogin(redirect);
      		}
      		else if (redirect.Contains("nesp/app/plogin"))
      		{
				ret = TryNamLogin(redirect);
			}
			else if (redirect.Contains("ssf/s/portalLogin"))
			{
      			Uri websiteUri = new Uri(URL);
      			Uri redirectUri = new Uri(redirect);

				// The session cookie is cleared only when the portal login is on the same host,
				// and the redirect error is still returned.
				if (redirectUri.Host == websiteUri.Host)
				{
					ClearWebsiteAuthCookie();
			    }
				ret = ERROR_HTTP_REDIRECT;
			}
			else
			{
				ret = ERROR_HTTP_REDIRECT;
			}
			return ret;
        }
	}
}
