using System.Configuration;
using System.Collections;
using System.Xml;

namespace Privetec.Providers {
  public class CommunProviderConfiguration {
    private string _defaultProvider;
    private Hashtable _providers = new Hashtable();

    //Used by the factory to get a strongly typed instance of the ProviderConfiguration class
    public static CommunProviderConfiguration GetConfig() {      
      return (CommunProviderConfiguration)ConfigurationManager.GetSection("CommunProvider");      
    }

    //Loads the values from the passed in XmlNode
    public void LoadValuesFromConfigurationXml(XmlNode node){
      XmlAttributeCollection attributeCollection = node.Attributes;
      // The defaultProvider attribute is required: if it is absent the indexer returns null and
      // reading Value throws while the section loads.
      _defaultProvider = attributeCollection["defaultProvider"].Value;

      // Only "providers" children are read; any other child element is ignored, and several
      // "providers" blocks are all applied in order.
      foreach (XmlNode child in node.ChildNodes){
        if (child.Name == "providers"){
          GetProviders(child);
         }
      }
    }

    private void GetProviders(XmlNode node){
      //Loop through the nodes under the <providers> node in the web.config or machine.config
      foreach (XmlNode child in node.ChildNodes){
        // Entries apply in document order, so "clear" drops every provider added before it and
        // "remove" only affects names already added.
        switch(child.Name){
        case "add":
          {
            // Hashtable.Add throws on a duplicate name, so adding the same provider twice without
            // a "remove" between fails the section load.
            _providers.Add(child.Attributes["name"].Value, new Provider(child.Attributes));
            break;
          }
        case "remove":
          {
            _providers.Remove(child.Attributes["name"].Value);
            break;
          }
        case "clear":
          {
            _providers.Clear();
            break;
          }
        default:
          break;
        }
      }
    }

    public string DefaultProvider{
      get { return _defaultProvider; }
    }
    public Hashtable Providers{
      get { return _providers; }
    }
  }
}
