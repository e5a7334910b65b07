// Stand-in for System.Web.UI.WebControls.WebParts.TitleStyle and WebPartMenuStyle (ASP.NET
// Web Parts), absent from Mono's System.Web: style objects of a WebPartZone that the themes
// fill. The zone renders no chrome, so they only hold their values.
using System;
using System.Web.UI.WebControls;

namespace System.Web.UI.WebControls.WebParts
{
    public sealed class TitleStyle : TableItemStyle
    {
    }

    public sealed class WebPartMenuStyle : TableStyle
    {
    }
}
