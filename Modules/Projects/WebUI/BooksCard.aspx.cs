/*
 * Sets the page's cell identifier, Section, on load. Without a Section query value, it builds one
 * from CELLBOOKSCARD with index 0 and ties the PnlParameterEdit panel to that cell. Otherwise it
 * takes the query value as given.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;
using Objects.NonModele;
using System.Security.Principal;
using System.Net.Mail;
using System.Net.Mime;


using Microsoft.Practices.EnterpriseLibrary.Data;

using System.Drawing.Imaging;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_BooksCard : System.Web.UI.Page
    {
        #region Evènement Page_Load

        /// <summary>
        /// There is no IsPostBack check, so Section is rebuilt on every request, postbacks
        /// included.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // QueryString returns null only when the key is absent. A present but blank value such
            // as "Section= " goes to the else branch and becomes an empty string after Trim.
            if (Request.QueryString["Section"] == null)
            {
                //Constitution de "section" l'identifiant d'une cellule
                Section = Objects.Commun.Commun.ConstituerSection(Objects.Commun.Commun.CELLBOOKSCARD, 0);

                //Associer le Panel PnlParameterEdit à l'objet Cell s'il y'a un rapport hiérarchique défini 
                MivoRoCommun.AssociateWindow(PnlParameterEdit.ClientID, Section);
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
