using System;
using System.Xml;
using System.Collections.Generic;

namespace DordeTo
{
	/// <summary>
	/// Class who stores the timestamp information.
	/// </summary>
	public class Timestamp : ITimestamp
	{
		/// <summary>
		/// The date data
		/// </summary>
		protected DateTime m_Date;
		/// <summary>
		/// The name, first and last.
		/// </summary>
		protected string m_Name;
		/// <summary>
		/// The user title
		/// </summary>
		protected string m_Title;
		public Timestamp( DateTime date, string name, string title )
		{
			m_Date = date;
			m_Name = name;
			m_Title = title;
		}
		/// <summary>
		/// Constructs a timestamp based on an element.
		/// </summary>
		/// <param name="ele">The element</param>
		/// <param name="dateAttr">The date attribute name, eg. creationDate, modificationDate</param>
		/// <param name="nameAttr">The name attribute name, eg. creatorName, modifierName</param>
		/// <param name="titleAttr">The title attribute name, eg. creatorTitle, modifierTitle</param>
		public Timestamp( XmlElement ele, string dateAttr, string nameAttr, string titleAttr )
		{
			// convert the server format into .Net
			try
			{
				// A missing attribute gives an empty string, which fails to parse and falls back
				// to the local current time, so a missing date never throws.
				m_Date = DateTime.Parse( ele.GetAttribute(dateAttr) );
			}
			catch( FormatException )
			{
				// something wrong with the date format, just use "now"
				m_Date = DateTime.Now;
			}
			// GetAttribute returns an empty string, never null, when the attribute is absent, so
			// Name and Title are empty rather than null.
			m_Name = ele.GetAttribute( nameAttr );
			m_Title = ele.GetAttribute( titleAttr );
		}

		#region ITimestamp Members

		/// <summary>
		/// Get's the date and time.
		/// </summary>
		public DateTime Date
		{
			get { return m_Date; }
		}

		/// <summary>
		/// Get's the user name, first and last.
		/// </summary>
		public string Name
		{
			get { return m_Name; }
		}

		/// <summary>
		/// Get's the user title data.
		/// </summary>
		public string Title
		{
			get { return m_Title; }
		}

		#endregion
	}


	/// <summary>
	/// The base class for a XML based search item.
	/// </summary>
	public class XmlSearchItem : ISearchItem
	{
		/// <summary>
		/// The element being read.
		/// </summary>
		protected XmlElement m_Element;

		/// <summary>
		/// The created timestamp.
		/// </summary>
		protected Timestamp m_Created;
		/// <summary>
		/// The modified timestamp.
		/// </summary>
		protected Timestamp m_Modified;

		protected XmlSearchItem( XmlElement ele )
		{
			m_Element = ele;
			// create the timestamps
			m_Created = new Timestamp( 
				ele, 
				"creationDate",
				"creatorName",
				"creatorTitle" );
			// The modified timestamp reads the modificationName and modificationTitle attributes,
			// not the modifier names given as examples on the Timestamp constructor.
			m_Modified = new Timestamp( 
				ele, 
				"modificationDate",
				"modificationName",
				"modificationTitle" );
		}

		/// <summary>
		/// Creates a <see cref="XmlSearchItem"/> based on the Xml element.
		/// </summary>
		/// <param name="ele">The element</param>
		/// <returns>The <see cref="XmlSearchItem"/></returns>
		/// <remarks>
		/// If the element is not known a generic object will be returned.
		/// </remarks>
		public static ISearchItem Create( XmlElement ele )
		{
			ISearchItem obj = null;
			// now check what we link to?
			switch( ele.Name.ToLower() )
			{
				case "entry":
					// pointing to a file or folder entry
					obj = new XmlSearchEntry( ele );
					break;
				case "file":
					// this is a file
					obj = new XmlSearchFile( ele );
					break;
				default:
					// create a generic search item.
					obj = new XmlSearchItem( ele );
					break;
			}
			return obj;
		}


		#region ISearchItem Members

		public long Id
		{
			get 
			{
				long val = 0;
				// A missing or non-numeric id leaves val at zero, so zero means "unknown" rather
				// than raising an error.
				long.TryParse( m_Element.GetAttribute("id"), out val );
				return val;
			}
		}

		public long BinderId
		{
			get 
			{ 
				long val = 0;
				long.TryParse( m_Element.GetAttribute("binderId"), out val );
				return val;
			}
		}

		public string DefinitionId
		{
			get { return m_Element.GetAttribute( "definitionId" ); }
		}

		public string Title
		{
			get { return m_Element.GetAttribute( "title" ); }
		}

		public ITimestamp Created
		{
			get { return m_Created; }
		}

		public ITimestamp Modified
		{
			get { return m_Modified; }
		}

		#endregion
	}

	/// <summary>
	/// A search/query entry.
	/// </summary>
	public class XmlSearchEntry : XmlSearchItem, ISearchEntry
	{
		internal XmlSearchEntry( XmlElement ele )
			: base( ele )
		{
		}

		#region ISearchEntry Members

		public string DocNumber
		{
			get { return m_Element.GetAttribute( "docNumber" ); }
		}

		public int DocLevel
		{
			get 
			{
				int val = 0;
				int.TryParse( m_Element.GetAttribute( "docLevel" ), out val );
				return val;
			}
		}

		public string Url
		{
			get { return m_Element.GetAttribute( "href" ); }
		}

		#endregion
	}

	public class XmlSearchFile : XmlSearchItem, ISearchFile
	{
		internal XmlSearchFile( XmlElement ele )
			: base( ele )
		{
		}

		#region ISearchFile Members

		/// <summary>
		/// Hides the base Title, so a file reports its file name when typed as the concrete class,
		/// while code typed as ISearchItem may still get the entry title.
		/// </summary>
		public new string Title
		{
			get { return FileName; }
		}

		public string FileId
		{
			get { return m_Element.GetAttribute( "fileID" ); }
		}

		public string FileName
		{
			get { return m_Element.GetAttribute( "fileName" ); }
		}

		public string EntryTitle
		{
			// Reaches the hidden base property to expose the owning entry's title.
			get { return base.Title; }
		}

		#endregion
	}

	/// <summary>
	/// Class who stores the search information from the XML.
	/// </summary>
	public class XmlSearchResults : ISearchResults
	{
		private XmlDocument m_Doc;
		private XmlElement m_Results;
		private List<ISearchItem> m_Items;

		public XmlSearchResults( string xml )
		{
			// load the XML
			m_Doc = new XmlDocument();
			// No resolver is set, so external entities and DTDs referenced by the server's XML are
			// not fetched while loading.
			m_Doc.XmlResolver = null;
			m_Doc.LoadXml( xml );
			// then get the searchResults
			m_Results = (XmlElement) m_Doc.SelectSingleNode( "searchResults" );
			m_Items = new List<ISearchItem>();
			if ( m_Results != null )
			{
				foreach( XmlNode node in m_Results.ChildNodes )
				{
					// Text, whitespace and comment nodes between elements are skipped, so Count
					// covers elements only.
					XmlElement ele = node as XmlElement;
					// is this a element or a text item?
					if ( ele != null )
					{
						m_Items.Add( XmlSearchItem.Create( ele ) );
					}
				}
			}
		}

		#region SearchResults Members

		/// <summary>
		/// The total number of entries found.
		/// </summary>
		public int Total
		{
			get 
			{ 
				int tot = 0;
				// try to read the total attribute?
				if ( m_Results == null || !int.TryParse( m_Results.GetAttribute("total"), out tot ) )
				{
					// use the count of the entries
					tot = Count;
				}
				return tot;
			}
		}

		/// <summary>
		/// The number of search items.
		/// </summary>
		/// <remarks>Usefull to tell you how many entries to start/offset.</remarks>
		public int Count
		{
			get { return m_Items.Count; }
		}

		/// <summary>
		/// The offset (first) position used in the search
		/// </summary>
		public int Offset
		{
			get 
			{ 
				int val = 0;
				if ( m_Results != null )
					int.TryParse( m_Results.GetAttribute("first"), out val );
				return val;
			}
		}
		/// <summary>
		/// Fetches the search item based on the zero based index.
		/// </summary>
		/// <param name="index">The zero based index (0 is the first)</param>
		/// <returns>The <see cref="ISearchItem"/> that is requested.</returns>
		public ISearchItem Item( int index )
		{
			// Throws ArgumentOutOfRangeException when index is negative or not below Count.
			return m_Items[index];
		}
		#endregion
	}
}
