using System.Runtime.InteropServices;

namespace DordeTo
{
	/// <summary>
	/// The brief form of a user
	/// </summary>
	[ComVisible(true)]
	public interface IUserBrief
	{
        long Id { get; }
        long BinderId { get; }
        string DefinitionId { get; }
        string Title { get; }
        string Email { get; }
        bool Disabled { get; }
        bool Reserved { get; }
        string PermaLink { get; }
	}
}
