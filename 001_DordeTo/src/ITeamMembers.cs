using System.Runtime.InteropServices;
using System.Collections;

namespace DordeTo
{
	/// <summary>
	/// The members of a team workspace
	/// </summary>
	[ComVisible(true)]
	public interface ITeamMembers
	{
        bool Inherited { get; }
        /// <summary>
        /// The members as IUserBrief objects
        /// </summary>
        IEnumerable Members { get; }
	}
}
