using System;
using System.Xml;

namespace DordeTo
{
	/// <summary>
	/// Range implements the IRange interface. Objects of this class are instanciated when
	/// the teaming service sends us a response containing a reference to a range tree.
	/// </summary>
	internal class Range: TreeEntry, IRange
	{
		public Range(Teaming service, XmlElement node): base (service, node) {}
	
		/// <summary>
		/// Throws if the "page" attribute is absent or not an integer, because an empty string
		/// fails Int32.Parse.
		/// </summary>
		public int Page {
			get { 
				return Int32.Parse( m_Node.GetAttribute("page"));
			}
		}
	}
}
