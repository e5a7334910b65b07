/*
 * Code-behind that only sets the browser title from the localized new-geographical-structure
 * message resource on each load.
 */
using System;
using System.Web.SessionState;


namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_GeographicalSectorsNew : System.Web.UI.Page, IRequiresSessionState
    {
        protected void Page_Load(object sender, EventArgs e)
        {
          
           this.Page.Title = Resources.Messages.PageTitle_LblNewGeographicalStruct;
        }
       
       
    }
}
