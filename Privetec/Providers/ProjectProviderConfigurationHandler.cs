/*
 * Builds a ProjectProviderConfiguration from the section's XML node, ignoring parent and context,
 * and hands it to the configuration system.
 */
using System.Configuration;
using System.Xml;

namespace Privetec.Providers
{
	public class ProjectProviderConfigurationHandler : IConfigurationSectionHandler
	{
		public virtual object Create ( object parent, object context, XmlNode node ) 
		{
			ProjectProviderConfiguration config = new ProjectProviderConfiguration();
			config.LoadValuesFromConfigurationXml(node);
			return config;
		}
	}
}
