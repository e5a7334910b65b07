using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Error
{
	public class Error_MedicallError : System.Web.UI.Page
	{
		#region declaration des variables

			protected System.Web.UI.WebControls.TextBox TxtError;
			protected System.Web.UI.WebControls.Panel PnlError;

        #endregion

        ///<summary>
        /// Accéder aux propriétés typées définies par l'utilisateur pour la page. Code généré automatiquement.
        ///</summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        ///<summary>
        /// Accéder à l'application globale. Code généré automatiquement.
        ///</summary>
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        #region EvÈnements du formulaire Web

			//Traitement des événements de Page_Load
			protected void Page_Load(object sender, EventArgs e)
			{
				// Récupérer le code d'erreur
				string errorcode = Request.QueryString["ErrorCode"];

				// Charger les données de l'erreur
				Objects.Commun.MailError objCodeError = BLL.CommunManager.MailErrorsGet(this.Profile.Culture,"Code",errorcode);
				
				// Afficher la description de l'erreur
				TxtError.Text = objCodeError.Description;
			}

        #endregion
	}
}
