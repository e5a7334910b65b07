using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using RALNENIX;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_GeographicalSectorsEdit : PageBase
    {


        protected void Page_Load(object sender, EventArgs e)
        {
            string emailpage = "GeographicalSectorsEdit.aspx";
            // The panel is made visible before the sign-in check, so it stays visible whatever
            // IsUserConnected returns.
            PnlEdit.Visible = true;

            if (IsUserConnected(emailpage))
            {
                int id = Request.QueryString["Id"] != null ? Convert_StringtoINT_PARAM(Request.QueryString["Id"], 0) : 0;

                CommonFunction CFonction = new CommonFunction();
                // The sector is loaded with the id read from the query string, or 0 when absent.
                GaltaTec.Projects.BusinessEntities.GeographicalSectors objBE = CFonction.LoadGeographicalSectors(id);

                if (Request.QueryString["Id"] != null)
                {
                    // Id takes the requested value here; it is set to -1 below when "Id" is absent.
                    objBE.Id = id;
                    // 0 is passed as the fallback value for the "Id" query parameter.
                    id = Convert_StringtoINT_PARAM(Request.QueryString["Id"], 0);
                }

                if (Request.QueryString["Id"] == null)
                {
                    objBE.Id = -1;
                }
            }
        }
    }
}
