using System.Configuration;
using System.Xml;

namespace Privetec.Providers {
  /// <summary>
  /// Builds the object that ConfigurationManager.GetSection returns for the "CommunProvider"
  /// section; each call yields a new configuration instance.
  /// </summary>
  public class CommunProviderConfigurationHandler : IConfigurationSectionHandler{
    public virtual object Create(object parent, object context, XmlNode node)	{
      CommunProviderConfiguration config = new CommunProviderConfiguration();

      //Stuff the config object with info from the web.config or machine.config
      config.LoadValuesFromConfigurationXml(node);

      return config;
    }
  }
}
