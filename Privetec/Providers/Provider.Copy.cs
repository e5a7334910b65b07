/*
 * Wraps one provider entry: name and type are held apart, and every other attribute is copied into
 * a name/value collection.
 */
using System;
using System.Xml;
using System.Collections.Specialized;

namespace Privetec.Providers
{
	public class Provider
	{
		#region Private Declarations

		private string name;
		private string providerType;
		private NameValueCollection providerAttributes = new NameValueCollection();
		#endregion

		#region Constructors
		public Provider(XmlAttributeCollection attributes) 
		{
			// The indexer yields null for a missing attribute, so an entry without name or type
			// fails here with NullReferenceException.
			name = attributes["name"].Value;
			providerType = attributes["type"].Value;

			foreach (XmlAttribute attribute in attributes) 
			{
				if(attribute.Name != "name" && attribute.Name != "type")
					providerAttributes.Add(attribute.Name,attribute.Value);
			}
		}
		#endregion

		#region Properties

		public string Name 
		{
			get 
			{ 
				return name; 
			}
		}

		public string Type 
		{
			get 
			{
				return providerType; 
			}
		}

		public NameValueCollection Attributes 
		{			
			get 
			{
				return providerAttributes;
			}
		}
		#endregion
	}
}
