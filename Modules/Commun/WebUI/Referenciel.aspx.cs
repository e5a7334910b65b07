using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
namespace Modules.Commun.WebUI
{
  public partial class Modules_Commun_WebUI_Referenciel : System.Web.UI.Page
  {
    protected void Page_Load(object sender, EventArgs e)
    {
      // Records the current processing step in the session on every load, overwriting any step set
      // by another page.
      Session["Numtraitement"] = Objects.Commun.Commun.REFERENCIELTREAT;
    }

    /// <summary>
    /// Left empty so server controls can be rendered outside a server form without the default
    /// runtime check throwing.
    /// </summary>
    public override void VerifyRenderingInServerForm(Control control)
    {
      /* Confirms that an HtmlForm control is rendered for the specified ASP.NET
         server control at run time. Do nothing. */
    }
  }
}
