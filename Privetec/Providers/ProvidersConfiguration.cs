using System;
using System.Xml;
using System.Collections;
using System.Collections.Specialized;
using System.Configuration;
using System.Configuration.Provider;
using System.Reflection;


/// <summary>
/// Custom configuration class that we'll use to load some settings 
/// from our web.config file
/// </summary>
namespace Privetec.Providers{
/// <summary>
/// Registered as the handler for the section that GetConfig reads. The framework calls Create and
/// keeps the object it returns, so the section is parsed once per configuration load.
/// </summary>
public class UsersProviderConfigurationHandler : System.Configuration.IConfigurationSectionHandler
{
	/// <summary>
	/// This method is called when the class is created and processes
	/// the section of the config file it's called for.  
	/// </summary>
	public virtual object Create(object parent, object context, XmlNode node)
	{
		// The parent and context arguments are ignored, so a section never inherits values from a
		// parent configuration level. Each call builds a new object from this node alone.
		UsersProviderConfiguration config = new UsersProviderConfiguration();
        config.LoadValuesFromConfigurationXml(node);
		return config;
	}
}

/// <summary>
/// Configuration class that's used to for the Applications custom
/// configuration section.  This class deals with parsing the web.config
/// file and getting our configuration sections, parsing them and returning
/// them as easy to use objects.
/// </summary>
public class UsersProviderConfiguration
{
    // Private member variables
    private Hashtable providers = new Hashtable();
    private string defaultProvider;

    /// <summary>
    /// Used for convenience to Get the Providers Configuration from the web.config
    /// </summary>
    /// <returns>The Configuration from the web.config</returns>
    public static UsersProviderConfiguration GetConfig() 
    {
        // The name must match the section name declared in configSections. If no section has this
        // name, GetSection returns null and LoadProvider fails when it reads DefaultProvider.
        return (UsersProviderConfiguration)System.Configuration.ConfigurationManager.GetSection("UsersProvider");
    }

	/// <summary>
	/// The defaultProvider attribute is required. If it is absent, the indexer returns null and
	/// reading Value throws NullReferenceException. Only child elements named "providers" are read,
	/// and several of them are processed in document order.
	/// </summary>
	public void LoadValuesFromConfigurationXml(XmlNode node)
	{
        // Get the Attributes of the Providers Element
		XmlAttributeCollection attributes = node.Attributes;
        
        //Get the default Provider
        defaultProvider = attributes["defaultProvider"].Value;

        // Iterate through the top level children of the Users provider
        // Configuration Section
        foreach(XmlNode provider in node.ChildNodes)
        {
            // Load all of the specified providers
            if(provider.Name =="providers")
               GetProviders(provider);
        }
       
	}

    /// <summary>
    /// Children are applied in document order, so a "clear" removes every entry added before it,
    /// including entries from an earlier "providers" element. Comments, whitespace and unknown
    /// element names fall through the switch unchanged.
    /// </summary>
    private void GetProviders(XmlNode node)
    {
        // Get the list of providers
        foreach(XmlNode provider in node.ChildNodes)
        {
            // Get the provider's name
            switch(provider.Name)
            {
            case "add":
                // Hashtable.Add throws ArgumentException when the name is already present, so
                // adding the same name twice without a "remove" between fails the whole section.
                // Keys are compared by case.
                providers.Add(provider.Attributes["name"].Value, 
                    new Provider(provider.Attributes));
                break;
            case "remove":
                // Removing a name that was never added does nothing.
                providers.Remove(provider.Attributes["name"].Value);
                break;
            case "clear":
                providers.Clear();
                break;
            }
        }
    }
    
    #region Public Properties
    /// <summary>
    /// Default Provider property from the web.config
    /// </summary>
    /// <value>
    /// The Provider identifier of the Default Provider
    /// </value>
    public string DefaultProvider
    {
        get {return defaultProvider;}
    }
    /// <summary>
    /// Collection that represents the Users providers available in the 
    /// web.config file.
    /// </summary>
    /// <value>
    /// A Hashtable of Users provider configuration elements;
    /// </value>
    public Hashtable Providers
    {
        get {return providers;}
    }
	#endregion
}



}
