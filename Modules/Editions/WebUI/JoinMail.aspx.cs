/*
 * Sends back a page whose script, on unload, launches Outlook through an ActiveX shell to attach a
 * file from the site's Upload/Temp folder, then closes the window.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using BLL;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_JoinMail : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // FileName may be absent; ExportMail then uses an empty name.
            ExportMail(Request.QueryString["FileName"]);
        }

        private void ExportMail(string file)
        {
            try
            {
                string IpWebService = BLL.CommunManager.ParametersGet("Code", "01").Value;

                // The name is escaped for the URL first, then for the JavaScript string literal;
                // if Session["SitePath"] is missing, ToString throws and the catch skips
                // everything below.
                string html = "<script language='JavaScript'>function OuvreExecutable(){var w = new ActiveXObject('WScript.Shell');w.run ('Outlook /a http://" + IpWebService
                    + "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Temp/" + HttpUtility.JavaScriptStringEncode(Uri.EscapeDataString(file ?? string.Empty)) + "'); } </script><SCRIPT LANGUAGE='javascript'>onunload=OuvreExecutable();</SCRIPT>";

                Page.Header.InnerHtml = html;

                Response.Write("<body><script>window.close();</script></body>");
            }
            catch
            {
            }
        }
    }
}
