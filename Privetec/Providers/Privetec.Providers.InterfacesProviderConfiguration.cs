using System;
using System.Collections;
using System.Configuration;
using System.Xml;
using System.Collections.Specialized;

namespace Privetec.Providers {
	/// <summary>
	/// The InterfacesProviderConfiguration class reads the InterfacesProvider configuration section.
	/// </summary>
	/// <example>
	/// <code>
	/// InterfacesProviderConfiguration config = InterfacesProviderConfiguration.GetConfig();
	/// </code>
	/// </example>
	public class InterfacesProviderConfiguration
	{
		// private member variables
		private string defaultProvider;
		/// <summary>
		/// Keyed by provider name; values are Provider objects built from the "add" elements, in
		/// the order the section lists them.
		/// </summary>
		private Hashtable providers = new Hashtable();

		/// <summary>
		/// Returns the configuration data for this provider
		/// </summary>
		public static InterfacesProviderConfiguration GetConfig() {
			// Returns null when no "InterfacesProvider" section is registered, so callers that
			// read DefaultProvider then throw NullReferenceException.
			return (InterfacesProviderConfiguration) ConfigurationManager.GetSection ("InterfacesProvider");
		}

		/// <summary>
		/// Loads up the configuration values from the XML fragment and
		/// sets the properties of the configuration object
		/// </summary>
		/// <param name="node"></param>
		public void LoadValuesFromConfigurationXml(XmlNode node) {
			// get the attribute collection
			XmlAttributeCollection attributeCollection = node.Attributes;

			// get defalut provider
			defaultProvider = attributeCollection["defaultProvider"].Value;

			// iterate through the child nodes looking for providers
			foreach (XmlNode child in node.ChildNodes) {
				// if this is a providers XmlNode then gather the providers
				if (child.Name == "providers")
					GetProviders(child);
			}
		}

		/// <summary>
		/// Iterates throught the XmlNode for all providers
		/// </summary>
		/// <param name="node"></param>
		private void GetProviders (XmlNode node) {
			// iterate through the providers
			foreach (XmlNode child in node.ChildNodes) {
				switch (child.Name) {
					case "add":
						// Hashtable.Add throws ArgumentException on a duplicate name, so a second
						// "add" with the same name needs a "remove" first.
						providers.Add(child.Attributes["name"].Value, new Provider(child.Attributes));
						break;

					case "remove":
						// Removing a name that is not present does nothing and raises no error.
						providers.Remove(child.Attributes["name"].Value);
						break;

					// Clear drops every provider added so far, so only "add" elements after it
					// survive.
					case "clear":
						providers.Clear();
						break;
				}		// END: switch
			}		// END: foreach
		}

		// accessors

		public string DefaultProvider {
			get { return defaultProvider; }
		}

		/// <summary>
		/// The live table is returned, so callers can add or remove entries in the shared
		/// configuration object.
		/// </summary>
		public Hashtable Providers {
			get { return providers; }
		}
	}

}
