/*
 * Marks document management as the current treatment in session, then builds the page title from
 * reference labels looked up by that code and the user's profile culture.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;
using BLL;
using System.Web.SessionState;
namespace Modules.Projects.WebUI
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_WebUI_ToolBoxDocumentManagenet : System.Web.UI.Page,IRequiresSessionState
    {
        /// <summary>
        /// Typed profile; its Culture selects the label language.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
       protected void Page_Load(object sender, EventArgs e)
        {
           // Set first: the lookups below read it back.
           Session["Numtraitement"] = Commun.MANGEMENTDOCTRAIT;
            // First two characters of the treatment code form the module key; a shorter code makes
            // Substring throw.
            string Module = BLL.CommunManager.ReferencesGetLabel("KeyCode", Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
            // Session["EditionTreat"] is normally set by an earlier page; if it is missing,
            // the treatment label is left empty.
            string Treatment = Session["EditionTreat"] == null ? string.Empty : BLL.CommunManager.ReferencesGetLabel("KeyCode", Session["Numtraitement"].ToString(), Session["EditionTreat"].ToString(), Profile.Culture);
            // An empty Treatment leaves the title ending in " : ".
            Page.Title =  Resources.Messages.PageTitle_LblAppTitle + " - " + Module + " : " +Treatment;
        }

        public override void VerifyRenderingInServerForm(System.Web.UI.Control control)
        {

        }
      }
}
