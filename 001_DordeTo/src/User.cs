/*
 * Wraps a teaming-service user record behind IUser and passes its fields straight through.
 * Nullable id and workspace id read as 0 when absent, and both workspace lookups go back through
 * the shared Teaming service using that workspace id.
 */
using DordeTo.TeamingServiceV1;

namespace DordeTo
{
	/// <summary>
	/// User implements the IUser interface. Objects of this class are instanciated when
	/// the teaming service sends us a response containing a User object.
	/// </summary>
	internal class User: IUser
	{
		private DordeTo.TeamingServiceV1.User m_User;
		private Teaming m_Teaming;
		
		public User(Teaming service, DordeTo.TeamingServiceV1.User user)
		{
			m_Teaming = service;
			m_User = user;
		}
		
		public long Id 
		{ 
			get { 
				// A missing id reads as 0 instead of failing on the nullable cast.
				return m_User.id == null ? 0 : (long) m_User.id;
			} 
		}
	
		public string Name 
		{
			get {
				return m_User.name;
			} 
		}

		public string FirstName 
		{ 
			get { 
				return m_User.firstName;
			} 
		}
	
		public string MiddleName 
		{ 
			get { 
				return m_User.middleName;
			} 
		}
	
		public string LastName 
		{ 
			get { 
				return m_User.lastName;
			} 
		}
	
		public string Phone 
		{ 
			get { 
				return m_User.phone;
			} 
		}
	
		public string EmailAddress 
		{ 
			get { 
				return m_User.emailAddress;
			} 
		}
	
		public long WorkspaceId { 
			get {
				return m_User.workspaceId == null ? 0 : (long) m_User.workspaceId;
			} 
		}
		
		public IWorkspace GetWorkspace()
		{ 
			// The cast throws InvalidCastException if the returned entry is not an IWorkspace. A
			// missing workspace id is still looked up, as 0.
			return (IWorkspace) m_Teaming.GetWorkspaceTreeEntry(WorkspaceId);
		}
		
		public ITreeEntry GetWorkspaceTreeEntry()
		{
			return m_Teaming.GetWorkspaceTreeEntry(WorkspaceId);
		}
	}
}
