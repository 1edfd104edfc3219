using System.Xml;

namespace DordeTo
{
	/// <summary>
	/// An entry of the workspace tree, read from one node of the tree xml.
	/// </summary>
	public class TreeEntry : ITreeEntry
	{
		protected Teaming m_Teaming;
		protected XmlElement m_Node;

		public TreeEntry(Teaming service, XmlElement node)
		{
			m_Teaming = service;
			m_Node = node;
		}

		/// <summary>
		/// Makes the entry that the node's type names; any other node gives a plain TreeEntry.
		/// </summary>
		public static TreeEntry Create(Teaming service, XmlElement node)
		{
			switch (node.GetAttribute("type"))
			{
				case "workspace":
					return new Workspace(service, node);
				case "folder":
					return new Folder(service, node);
				case "range":
					return new Range(service, node);
				default:
					return new TreeEntry(service, node);
			}
		}

		public long Id
		{
			get { return long.Parse(m_Node.GetAttribute("id")); }
		}

		public string Title
		{
			get { return m_Node.GetAttribute("title"); }
			set { m_Node.SetAttribute("title", value); }
		}
	}
}
