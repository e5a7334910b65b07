// Stand-in for System.Web.UI.WebControls.WebParts.WebPartConnection (ASP.NET Web Parts),
// absent from Mono's System.Web: one static connection, naming its provider and consumer
// controls by ID. WebPartManager activates it.
using System;

namespace System.Web.UI.WebControls.WebParts
{
    public class WebPartConnection
    {
        private string id = String.Empty;
        private string providerID = String.Empty;
        private string consumerID = String.Empty;

        public string ID
        {
            get { return id; }
            set { id = value ?? String.Empty; }
        }

        public string ProviderID
        {
            get { return providerID; }
            set { providerID = value ?? String.Empty; }
        }

        public string ConsumerID
        {
            get { return consumerID; }
            set { consumerID = value ?? String.Empty; }
        }
    }
}
