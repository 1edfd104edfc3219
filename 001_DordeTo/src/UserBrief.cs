using DordeTo.TeamingServiceV1;

namespace DordeTo
{
	/// <summary>
	/// UserBrief implements the IUserBrief interface. Objects of this class are instanciated when
	/// the teaming service sends us a response containing a UserBrief object.
	/// </summary>
	internal class UserBrief: IUserBrief
	{
		protected Teaming m_Teaming;
		protected PrincipalBrief m_Brief;
		
		public UserBrief(Teaming service, PrincipalBrief brief) 
		{
			m_Teaming = service;
			m_Brief = brief;
		}
	
		/// <summary>
		/// These casts throw when the service left the field null, unlike User, which maps a
		/// missing id to 0.
		/// </summary>
		public long Id 
		{ 
			get { 
				return (long) m_Brief.id;
			} 
		}
	
		public long BinderId 
		{ 
			get { 
				return (long) m_Brief.binderId;
			} 
		}
	
		public string DefinitionId 
		{ 
			get { 
				return m_Brief.definitionId;
			} 
		}
	
		public string Title 
		{ 
			get { 
				return m_Brief.title;
			} 
		}
	
		public string Email 
		{ 
			get { 
				return m_Brief.emailAddress;
			} 
		}
	
		public bool Disabled 
		{ 
			get { 
				return (bool) m_Brief.disabled;
			} 
		}
	
		public bool Reserved 
		{ 
			get { 
				return (bool) m_Brief.reserved;
			} 
		}
	
		/// <summary>
		/// Only the UserBrief subtype carries a permalink; any other principal yields an empty
		/// string.
		/// </summary>
		public string PermaLink 
		{ 
			get { 
				string permaLink = "";

				if (m_Brief is DordeTo.TeamingServiceV1.UserBrief)
				{
					DordeTo.TeamingServiceV1.UserBrief userBrief = (DordeTo.TeamingServiceV1.UserBrief) m_Brief;
					permaLink = userBrief.permaLink; 
				}

				return permaLink;
			} 
		}
	}
}
