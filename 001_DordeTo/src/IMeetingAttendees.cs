using System.Runtime.InteropServices;
using System.Collections;

namespace DordeTo
{
	/// <summary>
	/// A collection of meeting attendees
	/// </summary>
	[ComVisible(true)]
	public interface IMeetingAttendees : IEnumerable
	{
		/// <summary>
        /// The number of attendees
        /// </summary>
		int Count { get; }
		/// <summary>
		/// The value of this property is the semicolon delimited serialization 
		/// of the attendee names.  Suitable to pass to a conferencing object to 
		/// configure a meeting.
		/// </summary>
        string Value { get; }
        /// <summary>
        /// Add a meeting attendee
        /// </summary>
        /// <param name="email">The email address of the attendee</param>
        void Add(string email);
        /// <summary>
        /// Remove a meeting attendee
        /// </summary>
        /// <param name="email">The email address of the attendee</param>
        void Remove(string email);
        /// <summary>
        /// Remove all meeting attendees
        /// </summary>
        void Clear();
	}
}
