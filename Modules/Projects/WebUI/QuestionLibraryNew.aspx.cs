using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Microsoft.Practices.EnterpriseLibrary.Data;

using System.Drawing.Imaging;
using Objects.NonModele;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_QuestionLibraryNew : System.Web.UI.Page
    {
        #region Evènement Page_Load

        protected void Page_Load(object sender, EventArgs e)
        {
            // Without a Section in the query string, the page builds its own cell identifier from
            // the question library constant with index 0. Only in that case is the panel
            // registered as the linked window. A supplied Section is trimmed and used as given,
            // and no window is associated.
            if (Request.QueryString["Section"] == null)
            {
                //Constitution de "section" l'identifiant d'une cellule
                Section = Objects.Commun.Commun.ConstituerSection(Objects.Commun.Commun.CELLQUESTIONLIBRARY, 0);

                //Associer le Panel PnlParameterEdit à l'objet Cell s'il y'a un rapport hiérarchique défini 
                MivoRoCommun.AssociateWindow(PnlParameterEdit.ClientID,Section);
                if (!MivoRoCommun.GetReinitFenetreAssociee())
                { }
            }
            else
            {
                //Constitution de "section" l'identifiant d'une cellule
                Section = Request.QueryString["Section"].ToString().Trim();
            }
        }

        #endregion
    }
}
