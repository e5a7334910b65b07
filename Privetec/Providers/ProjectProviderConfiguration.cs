/*
 * Holds the parsed ProjectProvider configuration section: a default provider name and a Hashtable
 * of Provider entries keyed by name. LoadValuesFromConfigurationXml reads the defaultProvider
 * attribute, then replays each add, remove and clear under any providers element in document
 * order. GetConfig returns whatever object the configuration system built for that section.
 */
using System.Configuration;
using System.Xml;
using System.Collections;

namespace Privetec.Providers
{
	public class ProjectProviderConfiguration
	{
		#region Private Declarations

		/// <summary>
		/// Hashtable.Add throws on a repeated key, so a second add of the same name fails unless a
		/// remove or clear comes before it.
		/// </summary>
		private Hashtable providers = new Hashtable();
		string defaultProvider;

		#endregion

		#region Constructors and Destructors
		public static ProjectProviderConfiguration GetConfig() 
		{
			return (ProjectProviderConfiguration)ConfigurationManager.GetSection("ProjectProvider");
		}
		#endregion

		#region Protected & Private Methods

		public void LoadValuesFromConfigurationXml(XmlNode node) 
		{
			XmlAttributeCollection attributeCollection = node.Attributes;	
			// The attribute indexer yields null when defaultProvider is absent, so reading Value
			// then throws NullReferenceException.
			defaultProvider = attributeCollection["defaultProvider"].Value;
			foreach (XmlNode childNode in node.ChildNodes) 
			{
				if (childNode.Name == "providers")
					GetProviders(childNode);
			}
		}

		private void GetProviders(XmlNode node) 
		{
			foreach (XmlNode childNode in node.ChildNodes) 
			{
				switch (childNode.Name) 
				{
					case "add":						
						providers.Add(childNode.Attributes["name"].Value,new Provider(childNode.Attributes));
						break;
					case "remove":
						providers.Remove(childNode.Attributes["name"].Value);
						break;
					case "clear":
						providers.Clear();
						break;      
				}
			}
		}
		#endregion

		#region Properties
		
		public string DefaultProvider 
		{
			get 
			{ 
				return defaultProvider; 
			}
		}

		public Hashtable Providers 
		{
			get 
			{
				return providers;
			}
		}
		#endregion
	}
}
