/*
 * Sets the address edit page's browser title from the Messages resource entry PageTitle_LblEditAdr
 * whenever the page loads.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
namespace Modules.Commun.WebUI
{
  public partial class Modules_Commun_WebUI_AddressEdit : System.Web.UI.Page
  {

    protected void Page_Load(object sender, EventArgs e)
    {
      // There is no IsPostBack check, so the title is assigned again on every request, postbacks
      // included.
      Page.Title = Resources.Messages.PageTitle_LblEditAdr;

    }
  }
}
