// Stand-in for System.Web.UI.WebControls.WebParts.WebPartConnectionCollection (ASP.NET Web
// Parts), absent from Mono's System.Web: the StaticConnections of a WebPartManager, in the
// order they were added (the order in which they are activated).
using System;
using System.Collections;

namespace System.Web.UI.WebControls.WebParts
{
    public sealed class WebPartConnectionCollection : CollectionBase
    {
        public WebPartConnection this[int index]
        {
            get { return (WebPartConnection)List[index]; }
        }

        public int Add(WebPartConnection value)
        {
            return List.Add(value);
        }
    }
}
