using System;
using System.Configuration;
using System.Web.UI;
using System.Web.UI.WebControls;
using GALVORO.PsoWebClasses;
using GALVORO.PsoBusinessClasses;
using GALVORO.PsoBusinessServices;
using GALVORO.PsoBusinessRules;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// Classe PatientResponsabilie
    /// </summary>
    public partial class Modules_Projects_Controls_PatientResponsibilitie : SsrPsoControl
    {
        #region Méthodes génériques

        /// <summary>
        /// Chargement de la page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Enregistrer les évènements pour ANTHEM
            Anthem.Manager.Register(this);

            // Enrengistrement des scripts Javascript et HTML
            Page.RegisterClientScriptBlock("JsShowAlerts", GeneralUtils.GetJavaScriptAlert());
            Page.RegisterClientScriptBlock("JsShowConfirmation", GeneralUtils.GetJavaScriptConfirm());

            // Enregistrement de la page de stockage pour ramener les resultats des webservices
            GesCommun.RegisterPageInStorage();

            // Evénement module
            SendModuleEvent += new SendModuleEventHandler(ModuleEdit_SendModuleEvent);

            // Traduction des labels
            TraductionPatientResponsabilite();

            if (IsPostBack == false)
            {
                // Selection state is reset only on the first load, so it survives Anthem callbacks
                // and postbacks.
                SessionManager.SelectedIntervenningStruct = null;
                SessionManager.PositionSelectIntervenning = null;

                // Describes the configured national coordinator as one integer key parameter.
                BrPsoDataInfo nationalCoordinatorData = new BrPsoDataInfo();
                nationalCoordinatorData.Description = "Patient national coordinator";
                nationalCoordinatorData.Key2Name = "@IdNationalCoordinator";
                nationalCoordinatorData.KeyType = new string[1];
                nationalCoordinatorData.KeyType[0] = "Integer";
                nationalCoordinatorData.KeyValue = new string[1];
                nationalCoordinatorData.KeyValue[0] = ConfigurationSettings.AppSettings.Get("NationalCoordinator");

                // "-1" in the NationalCoordinator setting means there is no national coordinator,
                // so the session key stays null. Any other value must be an integer, or
                // Int32.Parse throws on the first load.
                if (nationalCoordinatorData.KeyValue[0] != "-1")
                {
                    SessionManager.NationalCoordinatorKey = Int32.Parse(nationalCoordinatorData.KeyValue[0]);
                }
                else
                {
                    SessionManager.NationalCoordinatorKey = null;
                }
            }

            // Drop-downs are filled on every request, not only the first, after any session reset
            // above.
            DrpData();
        }
        #endregion

        #region Gestion des datagrids

        /// <summary>
        /// Alimenter les données d'une ligne d'un grid
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVPatient_RowDataBound(Object sender, GridViewRowEventArgs e)
        {
            // Only data rows carry a PatientResponsabilite item. Header, footer and empty-template
            // rows have none to cast.
            if (e.Row.RowType == DataControlRowType.DataRow)
            {
                // Obtenir le row courant et l'unité de patient courante
                PatientResponsabilite patientResponsabilite = (PatientResponsabilite)e.Row.DataItem;

                // Connexion de la méthode Row_Deleting avec l'image button
                new ImgBtnDeleteGrid(e.Row, "PnlResponsablityPatient", Row_Deleting).ConnectEvent();

                // Fixed rows are also refused in Row_Deleting, so the disabled button is not the
                // only guard.
                if (patientResponsabilite.FixedFlag == true)
                {
                    DisableVisibledImgBtnDelete(e.Row);
                }

                // The client-side handler marks the clicked row as selected.
                e.Row.Attributes.Add("onclick", "itDoSel_LM(this)");
            }
        }

        [Anthem.AnthemMethod]
        public void DisableVisibledImgBtnDelete(GridViewRow row)
        {
            PsoGridViewRow psoGridViewRow = row as PsoGridViewRow;

            ImageButton imgBtnDelete = psoGridViewRow.GetControl("ImgBtnDelete", row) as ImageButton;

            // Impossible de supprimer des responsabilités fixes
            imgBtnDelete.ToolTip = TraductionsModule.GetTranslation("Projects", "NotPossibleDelResponsabilite");
            // A disabled image button raises no click, so Row_Deleting is not reached from this
            // row.
            imgBtnDelete.Enabled = false;

            // The replacement ignores case and runs once per bound row, turning "x.gif" into
            // "x_red.gif". A second call on the same button would give "x_red_red.gif".
            imgBtnDelete.ImageUrl = Str.RemplaceValeurSansCasse(imgBtnDelete.ImageUrl, ".gif", "_red.gif");
        }

        /// <summary>
        /// Supprimer une responsabilité
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            // Get ImageButton with parent GridViewRow
            ImageButton ibRowDelete = sender as ImageButton;
            // The delete button sits inside a template cell, so the row is the naming container of
            // its parent.
            GridViewRow row = ibRowDelete.Parent.NamingContainer as GridViewRow;

            // Obtenir la responsabilité sélectionnée
            PatientResponsabilite patientResponsabilite = (PatientResponsabilite)row.DataItem;
            // The same key is kept under both session entries.
            SessionManager.IdPatientResponsibility = patientResponsabilite.PatientResponsabilityKey;
            SessionManager.IdPatientResponsibilityDel = patientResponsabilite.PatientResponsabilityKey;

            // Determiner s'il s'agit d'une responsabilité fixe (hérite d'un parent dans l'arbre)
            // Supprimer l'item si la suppression est autorisée
            if (patientResponsabilite.FixedFlag)
            {
                // For a fixed responsibility the refusal goes to the detail panel instead of a
                // confirmation prompt.
                PnlDetail.Visible = true;
                LblDetail.Visible = true;
                LblDetail.Text = TraductionsModule.GetTranslation("Projects", "NotPossibleDelResponsabilite");
            }
            else
            {
                // Confirmer la suppression
                GeneralUtilities.DisplayConfirmMessage(TraductionsModule.GetTranslation("Projects", "WngDelResponsibilite"), PnlResponsablityPatient);
            }
        }
        #endregion
    }
}
