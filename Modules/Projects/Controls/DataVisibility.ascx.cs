using System;
using System.Web;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using skmMenu;
using Anthem;
using AnthemExtensions;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using Objects.Commun;
using Objects;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    /// <summary>
    /// Classe représentant le controle affichant menu et résultat de visibilité
    /// </summary>	
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
    {
        #region Variable de session
       
        /// <summary>
        /// Obtient ou définit la valeur de ProjectCode
        /// </summary>
        public string ProjectCode
        {
            set { this.Session["V_ProjectCode"] = value; }
            get
            {
                // Every string property falls back to an empty string when its session entry is
                // missing. An empty result therefore means "not set", never null. Each value lives
                // under a "V_" key, so it is shared by every instance of this control within the
                // same session.
                return (this.Session["V_ProjectCode"] != null) ?
                    this.Session["V_ProjectCode"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de ReferencementFlag
        /// </summary>
        public string ReferencementFlag
        {
            set { this.Session["V_ReferencementFlag"] = value; }
            get
            {
                return (this.Session["V_ReferencementFlag"] != null) ?
                    this.Session["V_ReferencementFlag"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de Mode
        /// </summary>
        public string Mode
        {
            set { this.Session["V_Mode"] = value; }
            get
            {
                return (this.Session["V_Mode"] != null) ?
                    this.Session["V_Mode"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de PatientCode
        /// </summary>
        public string PatientCode
        {
            set { this.Session["V_PatientCode"] = value; }
            get
            {
                return (this.Session["V_PatientCode"] != null) ?
                    this.Session["V_PatientCode"].ToString() : "";
            }
        }      

        /// <summary>
        /// Obtient ou définit la valeur de InterveningKey
        /// </summary>
        public string InterveningKey
        {
            set { this.Session["V_InterveningKey"] = value; }
            get
            {
                return (this.Session["V_InterveningKey"] != null) ?
                    this.Session["V_InterveningKey"].ToString() : "";
            }
        }


        /// <summary>
        /// Obtient ou définit la valeur de InterveningRole
        /// </summary>
        public string InterveningRole
        {
            set { this.Session["V_InterveningRole"] = value; }
            get
            {
                return (this.Session["V_InterveningRole"] != null) ?
                    this.Session["V_InterveningRole"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de MnuInterveningRole
        /// </summary>
        public string MnuInterveningRole
        {
            set { this.Session["V_MnuInterveningRole"] = value; }
            get
            {
                return (this.Session["V_MnuInterveningRole"] != null) ?
                    this.Session["V_MnuInterveningRole"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de SectorCode
        /// </summary>
        public string SectorCode
        {
            set { this.Session["V_SectorCode"] = value; }
            get
            {
                return (this.Session["V_SectorCode"] != null) ?
                    this.Session["V_SectorCode"].ToString() : "";
            }
        }        

        /// <summary>
        /// Obtient ou définit la valeur de StructCode
        /// </summary>
        public string StructCode
        {
            set { this.Session["V_StructCode"] = value; }
            get
            {
                return (this.Session["V_StructCode"] != null) ?
                    this.Session["V_StructCode"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de FormCode
        /// </summary>
        public string FormCode
        {
            set { this.Session["V_FormCode"] = value; }
            get
            {
                return (this.Session["V_FormCode"] != null) ?
                    this.Session["V_FormCode"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de ActionCode
        /// </summary>
        public string ActionCode
        {
            set { this.Session["V_ActionCode"] = value; }
            get
            {
                return (this.Session["V_ActionCode"] != null) ?
                    this.Session["V_ActionCode"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de KeyWordDep
        /// </summary>
        public string KeyWordDep
        {
            set { this.Session["V_KeyWordDep"] = value; }
            get
            {
                return (this.Session["V_KeyWordDep"] != null) ?
                    this.Session["V_KeyWordDep"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de ValueDep
        /// </summary>
        public string ValueDep
        {
            set { this.Session["V_ValueDep"] = value; }
            get
            {
                return (this.Session["V_ValueDep"] != null) ?
                    this.Session["V_ValueDep"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de FollowupCode
        /// </summary>
        public string FollowupCode
        {
            set { this.Session["V_FollowupCode"] = value; }
            get
            {
                return (this.Session["V_FollowupCode"] != null) ?
                    this.Session["V_FollowupCode"].ToString() : "";
            }
        }

        /// <summary>
        /// Obtient ou définit la valeur de IsRbtnModeVisible
        /// </summary>
        public bool IsRbtnModeVisible
        {
            get
            {
                // Returns false when the entry is missing. Any other stored type makes the cast
                // throw.
                return this.Session["V_IsRbtnModeVisible"] != null
                    && (bool)this.Session["V_IsRbtnModeVisible"];
            }
            set
            {
                this.Session["V_IsRbtnModeVisible"] = value;
            }
        }
        #endregion
        
        #region Methodes

        /// <summary>
        /// Connexion 
        /// </summary>
        /// <param name="visibility">Partage des données de visibilité</param>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageVisibility visibility)
        {
            // This reads the session key "ReferencementFlag", which is separate from the
            // "V_ReferencementFlag" key behind the ReferencementFlag property. The entry must
            // already be set, because unboxing a null session value to bool throws.
            this.ChkByReferencedData.Checked = (bool)this.Session["ReferencementFlag"];
            if (this.ChkByReferencedData.Checked)
            {
                // The checkbox state is stored again as the string "1" or "0", so later code reads
                // it from the session rather than from the control.
                this.ReferencementFlag = "1";
            }
            else
            {
                this.ReferencementFlag = "0";
            }
            // The full refresh runs only when one of these eight codes differs from the session
            // copy, or when the session says a form was just generated. A change in Mode or
            // FormCode alone does not trigger it, so those two are only picked up alongside
            // another change.
            if (this.StructCode != visibility.StructCode
                || this.PatientCode != visibility.PatientCode
                || this.SectorCode != visibility.SectorCode
                || this.ProjectCode != visibility.ProjectCode
                || this.ActionCode != visibility.ActionCode
                || this.InterveningKey != visibility.InterveningKey
                || this.InterveningRole != visibility.InterveningRole
                || this.FollowupCode != visibility.FollowupCode
                || (bool)this.Session["IsFormGenerated"])
            {
                // Renseigne les informations de visibilité
                this.Mode = visibility.Mode;
                // Every code is copied before any menu method runs, because FillMenuVisibility,
                // SetVisibilityMenu and SetInfoDep read these values back through the session
                // properties.
                this.ProjectCode = visibility.ProjectCode;
                this.PatientCode = visibility.PatientCode;
                this.InterveningKey = visibility.InterveningKey;
                this.InterveningRole = visibility.InterveningRole;
                this.SectorCode = visibility.SectorCode;
                this.StructCode = visibility.StructCode;
                this.FormCode = visibility.FormCode;
                this.ActionCode = visibility.ActionCode;
                this.FollowupCode = visibility.FollowupCode;

                // The menu is rebuilt before CheckMenu, so that the last selected entry can be
                // restored on the new menu.
                this.FillMenuVisibility();
                // Paramétrage Visibilité
                this.SetVisibilityMenu();
                // Affiche l'information de l'étude en question et l'infomation dynamique
                this.SetInfoDep();
                // On vérifie le dernier Menu sélectionné
                this.CheckMenu((int)this.Session["NumControl"]);
                // Réinitialisation de la génération de formulaire
                this.Session["IsFormGenerated"] = false;
            }
            else
            {
                // When the selection is unchanged, the menu and the study information are still
                // rebuilt, but the previously selected menu entry is not re-applied.
                this.FillMenuVisibility();
                // Paramétrage Visibilité
                this.SetVisibilityMenu();
                // Affiche l'information de l'étude en question et l'infomation dynamique
                this.SetInfoDep();
            }
        }
        #endregion

        #region Eventhandler
        /// <summary>
        /// Évènement page Load
        /// </summary>
        /// <param name="sender">Provenance de l'appel</param>
        /// <param name="e">Paramètres</param>
        protected void Page_Load(System.Object sender, System.EventArgs e)
        {
            // Ajout de surbillance
            this.AddSabierToControls();

            // Setup runs only on the first request. On postbacks and callbacks, the page sizes and
            // filters keep the values they were given here.
            if (!IsPostBack)
            {
                // The same precondition applies as in Consommation: the "ReferencementFlag"
                // session entry must be set before the first load, or the bool cast throws.
                this.ChkByReferencedData.Checked = (bool)this.Session["ReferencementFlag"];
                
                Commun.TextBoxFilterDate(this.TxtEventFilterEventDate);
                Commun.TextBoxFilterDate(this.TxtFilterQuotasFollowUpDateLabel);
                Commun.TextBoxFilterDate(this.TxtFollowUpFilterDate);
                Commun.TextBoxFilterDate(this.TxtPatientFilterBeginTreatementDateLabel);
                Commun.TextBoxFilterDate(this.TxtPatientFilterBreakDate);
                Commun.TextBoxFilterDate(this.TxtPatientFilterInscriptionDateLabel);
                Commun.TextBoxFilterDate(this.TxtPatientFilterStopDate);
                Commun.TextBoxFilterDate(this.TxtPriseEnChargeFilterBeginDate);
                Commun.TextBoxFilterDate(this.TxtPriseEnChargeFilterEndDate);
                Commun.TextBoxFilterDate(this.TxttFollowUpFilterModifiedDate);
                Commun.TextBoxFilterDate(this.TxtPatientFilterBirthDate);
                // Page sizes are set before the menu is filled, so the grids page with the
                // configured size from their first binding.
                this.InitializePageSize();

                this.InitializeGlobalisation();

                // This mirrors the checkbox into the session property before FillMenuVisibility,
                // which runs next and uses it.
                if (this.ChkByReferencedData.Checked) { this.ReferencementFlag = "1"; }
                else { this.ReferencementFlag = "0"; }

                this.FillMenuVisibility();

                // Paramétrage Visibilité
                this.SetVisibilityMenu();

                // Affiche l'information de l'étude en question et l'infomation dynamique
                this.SetInfoDep();

                // On vérifie le dernier Menu sélectionné
                this.CheckMenu((int)this.Session["NumControl"]);

                int numberOfRecordsToDisplay = Convert.ToInt32(
                    BLL.CommunManager.ParametersGet("Code", "03").Value);
            }
        }

        /// <summary>
        /// Initialiser la propriété PageSize de vos GroupView. Evite de tous les écrire à chaque page
        /// </summary>
        private void InitializePageSize()
        {
            // The page size comes from the parameter with code "03". A non-numeric value makes
            // Convert.ToInt32 throw a FormatException. A null value yields 0.
            int numberOfRecordsToDisplay = Convert.ToInt32(
                BLL.CommunManager.ParametersGet("Code", "03").Value);

            // One shared page size keeps all nine grids paging alike. For example, a parameter of
            // 20 gives 20 rows per page in each grid.
            this.GVQuotasPatients.PageSize = numberOfRecordsToDisplay;
            this.GVIntervening.PageSize = numberOfRecordsToDisplay;
            this.GVMedicalStruct.PageSize = numberOfRecordsToDisplay;
            this.GVGeographicalSectors.PageSize = numberOfRecordsToDisplay;
            this.GVPatient.PageSize = numberOfRecordsToDisplay;
            this.GVForms.PageSize = numberOfRecordsToDisplay;
            this.GVFollows.PageSize = numberOfRecordsToDisplay;
            this.GVEvents.PageSize = numberOfRecordsToDisplay;
            this.GVPriseEnCharge.PageSize = numberOfRecordsToDisplay;

            // Turn ON UpdateAfterCallBack
            this.GVQuotasPatients.UpdateAfterCallBack = true;
            this.GVIntervening.UpdateAfterCallBack = true;
            this.GVMedicalStruct.UpdateAfterCallBack = true;
            this.GVGeographicalSectors.UpdateAfterCallBack = true;
            this.GVPatient.UpdateAfterCallBack = true;
            this.GVForms.UpdateAfterCallBack = true;
            this.GVFollows.UpdateAfterCallBack = true;
            this.GVEvents.UpdateAfterCallBack = true;
            this.GVPriseEnCharge.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Initialiser les bouttons
        /// </summary>
        private void AddSabierToControls()
        {
            // This runs on every request, postbacks included, so the hover effect is applied on
            // each render rather than only on the first load.
            Commun.AddSurvol(this.ImgBtnExport);
            Commun.AddSurvol(this.ImgBtnSuiv);
            Commun.AddSurvol(this.ImgBtnPrés);
            Commun.AddSurvol(this.ImgBtnDebut);
            Commun.AddSurvol(this.ImgBtnFin);
            Commun.AddSurvol(this.ImgBtnNextPage);
            Commun.AddSurvol(this.ImgBtnPrevPage);
        }
        #endregion
    }
}
