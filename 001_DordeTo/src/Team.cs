/*
 * Wraps team data from the teaming service. Team exposes a team brief's title and binder id, and
 * gets members and the workspace by passing that id back to the shared Teaming object. TeamMembers
 * turns the service's member collection into UserBrief objects the first time they are read.
 */
using System.Collections;

namespace DordeTo
{
	/// <summary>
	/// Teaming workspace members.
	/// </summary>
	class TeamMembers : ITeamMembers
	{
		private Teaming m_Teaming;
		private TeamingServiceV1.TeamMemberCollection m_Members;
		/// <summary>
		/// List of team members.
		/// </summary>
		private ArrayList m_Users = null;

		public TeamMembers( Teaming service, TeamingServiceV1.TeamMemberCollection members )
		{
			m_Teaming = service;
			m_Members = members;
		}

		#region ITeamMembers Members

		public bool Inherited
		{
			get { return m_Members.inherited; }
		}

		public IEnumerable Members
		{
			get 
			{ 
				// create the list?
				if ( m_Users == null )
				{
					// The list is built once, on first read, and cached, so later reads return the
					// same ArrayList instance.
					m_Users = new ArrayList();
					// build the members.
					foreach( TeamingServiceV1.PrincipalBrief user in m_Members.principals )
					{
						m_Users.Add( new UserBrief( m_Teaming, user ) );
					}
				}
				return m_Users;
			}
		}

		#endregion
	}

	/// <summary>
	/// The workspace for a given user.
	/// </summary>
	class Team : ITeam
	{
		private Teaming m_Teaming;
		private TeamingServiceV1.TeamBrief m_Brief;

		public Team( Teaming service, TeamingServiceV1.TeamBrief brief )
		{
			m_Teaming = service;
			m_Brief = brief;
		}
		#region ITeam Members

		public string Title
		{
			get { return m_Brief.title; }
		}

		public long BinderId
		{
			get 
			{ 
				// A missing id becomes 0, and that 0 is what GetMembers and both workspace methods
				// send to Teaming.
				return m_Brief.id == null ? 0 : m_Brief.id.Value;
			}
		}

		public ITeamMembers GetMembers()
		{
			return m_Teaming.GetTeamMembers( BinderId );
		}

		public IWorkspace GetWorkspace()
		{
			// A non-null tree entry that does not implement IWorkspace makes this cast throw
			// InvalidCastException.
			return (IWorkspace) m_Teaming.GetWorkspaceTreeEntry( BinderId );
		}

		public ITreeEntry GetWorkspaceTreeEntry()
		{
			return m_Teaming.GetWorkspaceTreeEntry( BinderId );
		}

		#endregion
}
}
