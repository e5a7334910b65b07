/*
 * Shows the current exception text to the user, records it once under a newly allocated error
 * code, and lets the user mail a link to that record. On first load, Page_Load takes the message,
 * allocates the code, keeps it in ViewState and inserts the record. On postbacks it only restores
 * the code into the errorcode field. ImgBtnMail_Click then builds a mailto link whose body points
 * to MedicallError.aspx with that code, where the description is read back by code.
 * ImgBtnPrevious_Click redirects to the URL returned by Handler.GetCurrentUrl.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Privetec.Exception;
using Anthem;

namespace Error
{
	public class error : System.Web.UI.Page
	{
		#region declaration des variables

		protected Anthem.ImageButton ImgBtnMail;
		protected System.Web.UI.WebControls.ImageButton ImgBtnPrint;
		protected System.Web.UI.WebControls.ImageButton ImgBtnPrevious;
		protected Anthem.Panel Panel1;
		protected System.Web.UI.WebControls.TextBox TxtError;
		protected System.Web.UI.WebControls.Panel PnlError;
		private string errorcode;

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
				// The error is logged once; the mail postback keeps its code.
				if (IsPostBack)
				{
					// Page fields are rebuilt on each request, so the code must come back from
					// ViewState. Without it, the mail link would end with an empty ErrorCode.
					errorcode = (string)ViewState["ErrorCode"];
					return;
				}
				TxtError.Text = Handler.GetExceptionForUser();

                Objects.Commun.MailError objCodeError = new Objects.Commun.MailError();

                // A new number is taken from the ERRORCODE counter only on first load, so a mail
                // postback does not log a second record.
                errorcode = BLL.CommunManager.CountersAllocNum("ERRORCODE").ToString();
                ViewState["ErrorCode"] = errorcode;
                objCodeError.ErrorCode = errorcode;
                objCodeError.Description = TxtError.Text; 

                // Date & User
                objCodeError.CreatedDate = DateTime.Now;
                objCodeError.CreatedBy = this.Page.User.Identity.Name;
                objCodeError.ModifiedDate = DateTime.Now;
                objCodeError.ModifiedBy = this.Page.User.Identity.Name;
                objCodeError.LastUpdate = DateTime.Now;

                BLL.CommunManager.MailErrorsInsert(objCodeError,this.Profile.Culture);

                // Ajouter Survol
                Objects.Commun.Commun.AddSurvol(ImgBtnMail);
			}

			protected void ImgBtnMail_Click(object sender, System.Web.UI.ImageClickEventArgs e)
			{
				// Représente le Destinataire
				string strParameterKey = "02";
				string strMailAdr = BLL.CommunManager.ParametersGet("Code",strParameterKey).Value;

                // Représente le Nom du serveur
                string strParameterKey1 = "01";
                string strMailServer = BLL.CommunManager.ParametersGet("Code", strParameterKey1).Value;

				// Représente le Sujet du Message
				string strSubject = "Error BELVONIA";

				// The body URL points at MedicallError.aspx, which reads the description back by
				// this code and the user's culture.
				string URLLink="mailto:" + strMailAdr +
									"?CC= &BCC= &Subject=" + strSubject + 
									"&Body=http://" + strMailServer + "/" + Session["SitePath"].ToString() + "/Error/MedicallError.aspx?ErrorCode=" + errorcode + "" ;

				// The link is opened in the browser by a script that Anthem evaluates after the
				// callback, so the mail client starts on the client side.
				Anthem.Manager.AddScriptForClientSideEval(string.Format("window.open (\"" + URLLink + " \");"));
			}

			protected void ImgBtnPrint_Click(object sender, System.Web.UI.ImageClickEventArgs e)
			{
			}

			protected void ImgBtnPrevious_Click(object sender, System.Web.UI.ImageClickEventArgs e)
			{
				// Rafraîchir la page actuel
				Response.Redirect(Handler.GetCurrentUrl());
			}

        #endregion
	}
}
