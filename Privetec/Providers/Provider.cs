/*
 * Holds one provider entry read from configuration: its name, its type string, and every other
 * attribute as name-value pairs, which the loader extends with a connection string before creating
 * and initializing the provider.
 */
using System;
using System.Collections.Specialized;
using System.Xml;

namespace Privetec.Providers {
  public class Provider {
    private string _name;
    private string _providerType;
    private NameValueCollection _providerAttributes = new NameValueCollection();

    public Provider(XmlAttributeCollection attributes){
      // A missing name or type attribute makes this throw a NullReferenceException.
      _name = attributes["name"].Value;
      _providerType = attributes["type"].Value;

      foreach(XmlAttribute attribute in attributes){

        if((attribute.Name == "name") || (attribute.Name == "type")){
          //ignore these two attributes, they're already collected above
          continue;
        }

        _providerAttributes.Add(attribute.Name, attribute.Value);
      }
    }
    public string Name{
      get { return _name; }
    }
    public string Type{
      get { return _providerType; }
    }
    public NameValueCollection Attributes{
      get { return _providerAttributes; }
    }
  }
}
