using System.Xml;
using System.Configuration;

namespace Privetec.Providers {
	/// <summary>
	/// Configuration section handler for the InterfacesProvider section.
	/// </summary>
	public class InterfacesProviderConfigurationHandler : IConfigurationSectionHandler
	{
		/// <summary>
		/// A public parameterless constructor is needed so the configuration system can create the
		/// handler from its type name.
		/// </summary>
		public InterfacesProviderConfigurationHandler() { }


		/// <summary>
		/// Instantiates an instance of the InterfacesProviderConfiguration class,
		/// and populates it based on the XML walue passed in the node parameter
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="context"></param>
		/// <param name="node"></param>
		/// <returns></returns>
		public virtual object Create (object parent, object context, XmlNode node) {
			// instantiate the class
			InterfacesProviderConfiguration config = new InterfacesProviderConfiguration();

			// load up the values from the configuration xml file
			// and then return the configuration object
			config.LoadValuesFromConfigurationXml(node);
			// Parent and context are ignored, so settings in a parent configuration file are not
			// merged into this section.
			return config;
		}
	}
}
