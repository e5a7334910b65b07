// Stand-in for System.Web.UI.WebControls.WebParts.ConnectionProviderAttribute and
// ConnectionConsumerAttribute (ASP.NET Web Parts), absent from Mono's System.Web.
// They mark the method of a control that gives (provider) or takes (consumer) the object
// handed over by a static WebPartConnection; WebPartManager looks them up by reflection.
using System;

namespace System.Web.UI.WebControls.WebParts
{
    [AttributeUsage(AttributeTargets.Method)]
    public class ConnectionProviderAttribute : Attribute
    {
        private string displayName;

        public ConnectionProviderAttribute(string displayName)
        {
            this.displayName = displayName;
        }

        public string DisplayName
        {
            get { return displayName; }
        }
    }

    [AttributeUsage(AttributeTargets.Method)]
    public class ConnectionConsumerAttribute : Attribute
    {
        private string displayName;

        public ConnectionConsumerAttribute(string displayName)
        {
            this.displayName = displayName;
        }

        public string DisplayName
        {
            get { return displayName; }
        }
    }
}
