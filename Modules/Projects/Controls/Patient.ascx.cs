/*
 * Shows a project's patient list in a paged, sortable, filterable grid and opens the pop-up
 * windows that create, edit, delete and extend patients. Nearly all state lives in the session:
 * the loaded list under PatientList, the filtered and sorted view, the filter object under
 * PatientFilter, the selected row and page, and codes such as the project and the selected
 * patient. A load runs a fixed chain: labels and authorization, menu, list fetch by status, filter
 * restore, filtering and sorting, grid fill, then visibility of the confidential columns. Paging,
 * selection, sorting, the status radio and deletion each re-enter that chain at some point and end
 * in InitializeSession, which fixes the selected row and copies its key values back into session.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls; 
using Objects.Commun;
using Objects.Messages;
using Objects.Users;
using Objects.Projects;
using Objects.Editions;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_Patient : System.Web.UI.UserControl, IPartageVisibility
    {
        /// <summary>
        /// Main grid. Its first two columns hold the edit and delete images and show only for users
        /// with the UPDATE authorization; columns 3, 4 and 11 depend on the user's access code.
        /// </summary>
        protected AnthemExtensions.GridView GVPatient;
        /// <summary>
        /// Bound here without data; LstFilter reads its localized header texts, which
        /// InitializeGlobalisation sets.
        /// </summary>
        protected System.Web.UI.WebControls.GridView GVPatientExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnFilter0;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected Anthem.ImageButton ImgBtnFilter7;
        protected Anthem.ImageButton ImgBtnFilter8;
        protected Anthem.ImageButton ImgBtnFilter9;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnPatientFilter10;
        protected Anthem.ImageButton ImgBtnPatientFilter11;
        protected Anthem.ImageButton ImgBtnPatientFilter12;
        protected Anthem.ImageButton ImgBtnPatientFilter13;
        protected Anthem.ImageButton ImgBtnPatientFilter14;
        protected Anthem.ImageButton ImgBtnPatientFilter15;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.Label LblNbrItem;
        protected Anthem.Label LblStatus;
        protected skmMenu.Menu MnuPatient;
        protected Anthem.Panel PnlMenuPatient;
        protected Anthem.Panel PnllFilter;
        protected Anthem.RadioButtonList RbtPatients;
        /// <summary>
        /// Header filter boxes. Their text feeds PrdicateFilter, and most of them are saved to and
        /// restored from the session filter object.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterAddressComplete;
        protected AnthemExtensions.FilterTextBox TxtFilterBeginTreatementDateLabel;
        protected AnthemExtensions.FilterTextBox TxtFilterBirthDate;
        protected AnthemExtensions.FilterTextBox TxtFilterConfidentialData;
        protected AnthemExtensions.FilterTextBox TxtFilterDateEndOfProgramm;
        protected AnthemExtensions.FilterTextBox TxtFilterEndOfProgrammFlagLabel;
        protected AnthemExtensions.FilterTextBox TxtFilterFamilySituationLabel;
        protected AnthemExtensions.FilterTextBox TxtFilterFirstName;
        protected AnthemExtensions.FilterTextBox TxtFilterInscriptionDateLabel;
        protected AnthemExtensions.FilterTextBox TxtFilterName;
        protected AnthemExtensions.FilterTextBox TxtFilterPatientCode;
        protected AnthemExtensions.FilterTextBox TxtFilterSexLabel;
        protected AnthemExtensions.FilterTextBox TxtFilterStatusLabel;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterBreakDate;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterBreakFlag;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterBreakSubject;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterStopDate;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterStopFlag;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterStopSubject;
        /// <summary>
        /// Casts the request profile to the generated profile type; Culture is passed to every data
        /// call and Theme to row styling and export rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Filtered and sorted view shown in the grid, kept in session so that paging and selection
        /// work across requests. If nothing is stored, the first read creates an empty list and
        /// stores it, so callers never get null.
        /// </summary>
        public  List<Objects.Projects.Patient> CurrentViewList
        {
            get
            {
                if (Session["PatientCurrentViewList"] != null)
                {
                    return (List<Objects.Projects.Patient>)Session["PatientCurrentViewList"];
                }
                else
                {
                    Session["PatientCurrentViewList"] = new List<Objects.Projects.Patient>();
                    return (List<Objects.Projects.Patient>)Session["PatientCurrentViewList"];
                }
            }
            set { Session["PatientCurrentViewList"] = value; }
        }

        public  bool IsFirstEdit
        {
            get
            {
                if ((Session["C_IsFirstEdit"] != null))
                {
                    // A direct unboxing cast, so the stored value must be a bool; a missing value
                    // reads as false, and Row_Editing then treats the next click on an unselected
                    // row as the first one.
                    return (bool)Session["C_IsFirstEdit"];
                }
                else
                {
                    return false;
                }
            }
            set { Session["C_IsFirstEdit"] = value; }
        }

        /// <summary>
        /// Stop flag of the selected patient, copied from the grid's data key in InitializeSession;
        /// the Responsible and quota menu actions require it to be "0".
        /// </summary>
        public  string StopFlagCode
        {
            get
            {
                if (Session["C_StopFlagCode"] != null)
                {
                    return Session["C_StopFlagCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_StopFlagCode"] = value; }
        }

        /// <summary>
        /// Break flag of the selected patient, filled and checked the same way as StopFlagCode.
        /// </summary>
        public  string BreakFlagCode
        {
            get
            {
                if (Session["C_BreakFlagCode"] != null)
                {
                    return Session["C_BreakFlagCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_BreakFlagCode"] = value; }
        }

        public  bool IsAuthorized
        {
            get
            {
                if (Session["C_IsAuthorized"] != null)
                {
                    // Convert.ToBoolean accepts either a stored bool or a string such as "True";
                    // InitializeGlobalisation sets the value from the user's authorizations.
                    return Convert.ToBoolean(Session["C_IsAuthorized"]);
                }
                else
                {
                    return false;
                }
            }
            set { Session["C_IsAuthorized"] = value; }
        }

        /// <summary>
        /// Project whose patients are listed. Consommation changes it when the connected provider
        /// reports another project, and it goes into every data call and pop-up URL.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["C_ProjectCode"] != null)
                {
                    return Session["C_ProjectCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_ProjectCode"] = value; }
        }

        public string Mode
        {
            get
            {
                if (Session["C_Mode"] != null)
                {
                    return Session["C_Mode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_Mode"] = value; }
        }

        /// <summary>
        /// Code of the selected patient, stored under PatientSelectedPatientKey. InitializeSession
        /// writes it from the selected row, PrdicateKey uses it to find the row again after a
        /// refilter, and the delete and pop-up actions send it on.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["PatientSelectedPatientKey"] != null)
                {
                    return Session["PatientSelectedPatientKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["PatientSelectedPatientKey"] = value; }
        }

        public string InterveningKey
        {
            get
            {
                if (Session["C_InterveningKey"] != null)
                {
                    return Session["C_InterveningKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_InterveningKey"] = value; }
        }

        public string InterveningRole
        {
            get
            {
                if (Session["C_InterveningRole"] != null)
                {
                    return Session["C_InterveningRole"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_InterveningRole"] = value; }
        }

        public string SectorCode
        {
            get
            {
                if (Session["C_SectorCode"] != null)
                {
                    return Session["C_SectorCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_SectorCode"] = value; }
        }

        public string StructCode
        {
            get
            {
                if (Session["C_StructCode"] != null)
                {
                    return Session["C_StructCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_StructCode"] = value; }
        }

        public string FormCode
        {
            get
            {
                if (Session["C_FormCode"] != null)
                {
                    return Session["C_FormCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_FormCode"] = value; }
        }

        public string ActionCode
        {
            get
            {
                if (Session["C_ActionCode"] != null)
                {
                    return Session["C_ActionCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_ActionCode"] = value; }
        }

        public string FollowupCode
        {
            get
            {
                if (Session["C_FollowupCode"] != null)
                {
                    return Session["C_FollowupCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_FollowupCode"] = value; }
        }


        #region "Partage"

        /// <summary>
        /// Provider side of the web part connection named FournisseurConsommateur; it hands this
        /// control out as the IPartageVisibility object.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageVisibility IPartageVisibility()
        {
            return this;
        }

        /// <summary>
        /// Consumer side of the same connection. It acts only when the incoming project code
        /// differs from the stored one, so a repeated notice for the same project does not reload
        /// the list.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageProjectCode c)
        {

            if (ProjectCode != c.ProjectCode)
            {
                ProjectCode = c.ProjectCode; 
                // Reruns the load chain in the same order as Page_Load, without the date boxes,
                // page size and hover setup, which are done once on the first load. Authorization
                // comes first because FillMenuPatient reads IsAuthorized.
                InitializeGlobalisation();
                FillMenuPatient();

                // The list must be fetched for the new project before the filters run, because
                // FilterGridViewPatient reads Session["PatientList"].
                InitializeSessionList();
                PositionFilterGridViewPatient();
                FilterGridViewPatient();
                ShowConfidentialInformation();
                // These run after the menu is rebuilt, so they act on the new items. The 0 and 1
                // passed to IsUpdatedProject are the same column indexes the row handler uses for
                // the edit and delete images.
                Commun.AuthorizationMenuContextuel(MnuPatient, 8, Commun.PATIENTMANAGERTREAT, this.Page.User.Identity.Name, Profile.Culture);
                Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVPatient, 0, 1, -1, PnlMenuPatient, MnuPatient, null, null);
            }
        }

        #endregion 
     
        #region "Initialisation"

        protected void Page_Load(object sender, EventArgs e)
        {
            // Everything below runs only on the first request. Later requests rely on session and
            // control state, and each handler does its own refresh.
            if (!IsPostBack)
            {
                #region Calendrier

                /// <summary>
                /// Initialisation du calendrier.
                /// </summary>

                Commun.TextBoxFilterDate(TxtFilterBeginTreatementDateLabel); //filter
                // The break and stop date boxes get the same date setup as the header date
                // filters.
                Commun.TextBoxFilterDate(TxtFilterInscriptionDateLabel);     //filter
                Commun.TextBoxFilterDate(TxtPatientFilterBreakDate);         //tape
                Commun.TextBoxFilterDate(TxtPatientFilterStopDate);          //tape
                Commun.TextBoxFilterDate(TxtFilterBirthDate);

                #endregion

                #region Pagination

                // Page size comes from an application parameter. Convert.ToInt32 throws if that
                // value is not numeric. It is set before any binding, so paging and SetNewIndexs
                // use it.
                GVPatient.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);

                #endregion 

                // Order matters here. InitializeGlobalisation sets IsAuthorized, which
                // FillMenuPatient reads; InitializeSessionList fills Session["PatientList"] before
                // FilterGridViewPatient reads it; PositionFilterGridViewPatient puts the stored
                // filter texts back into the boxes before FilterGridViewPatient copies them out
                // again.
                InitializeGlobalisation();
                AddSabierToControls(); 
                FillMenuPatient();

                InitializeSessionList();
                PositionFilterGridViewPatient();
                FilterGridViewPatient();
                // Confidential visibility is applied after the grid is filled and sets its width
                // as well as its columns.
                ShowConfidentialInformation();
                Commun.AuthorizationMenuContextuel(MnuPatient, 8, Commun.PATIENTMANAGERTREAT, this.Page.User.Identity.Name, Profile.Culture);
                Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVPatient, 0, 1, -1, PnlMenuPatient, MnuPatient, null, null); 
            }
        }

        /// <summary>
        /// Sets localized tooltips and headers and decides edit rights. Header indexes are
        /// positional: adding or moving a column in the grid markup shifts every index here, in
        /// ShowConfidentialInformation and in LstFilter.
        /// </summary>
        private void InitializeGlobalisation()
        {   
            //Pagination.
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            //Libelle du filtre.
            ImgBtnPatientFilter10.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter11.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter12.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter13.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter14.ToolTip = Resources.Commun.LblFilter;
            ImgBtnPatientFilter15.ToolTip = Resources.Commun.LblFilter; 
            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter8.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter9.ToolTip = Resources.Commun.LblFilter;


            // The radio list must have at least two items; only the first two get localized text.
            RbtPatients.Items[0].Text = Resources.Projects.LblAll;
            RbtPatients.Items[1].Text = Resources.Projects.LblPatientActif;

            //Entete de la gridview
            GVPatient.Columns[2].HeaderText = Resources.Projects.LblPatient;
            GVPatient.Columns[3].HeaderText = Resources.Projects.LblName;
            GVPatient.Columns[4].HeaderText = Resources.Projects.LblFirstName;
            GVPatient.Columns[5].HeaderText = Resources.Projects.LblBeginTreatement;
            GVPatient.Columns[6].HeaderText = Resources.Projects.LblInscriptionDate;
            GVPatient.Columns[7].HeaderText = Resources.Projects.LblProgramm;
            GVPatient.Columns[8].HeaderText = Resources.Projects.LblAge;
            GVPatient.Columns[9].HeaderText = Resources.Projects.LblSexe;
            GVPatient.Columns[10].HeaderText = Resources.Projects.LblFamillySituation;
            GVPatient.Columns[11].HeaderText = Resources.Projects.LblConfidentialInfo;
            GVPatient.Columns[12].HeaderText = Resources.Projects.LblBreak;
            GVPatient.Columns[13].HeaderText = Resources.Projects.LblBreakDate;
            GVPatient.Columns[14].HeaderText = Resources.Projects.LblBreakSubject;
            GVPatient.Columns[15].HeaderText = Resources.Projects.LblStopFlag;
            GVPatient.Columns[16].HeaderText = Resources.Projects.LblStopDate;
            GVPatient.Columns[17].HeaderText = Resources.Projects.LblStopSubject;
            GVPatient.Columns[18].HeaderText = Resources.Projects.LblCompletedProgramm;
            GVPatient.Columns[19].HeaderText = Resources.Projects.LblBreakDate;
            GVPatient.Columns[20].HeaderText = Resources.Projects.LblAdr;

            GVPatientExport.Columns[0].HeaderText = Resources.Projects.LblPatient;
            GVPatientExport.Columns[1].HeaderText = Resources.Projects.LblBeginTreatement;
            GVPatientExport.Columns[2].HeaderText = Resources.Projects.LblInscriptionDate; 
            GVPatientExport.Columns[3].HeaderText = Resources.Projects.LblAge;
            GVPatientExport.Columns[4].HeaderText = Resources.Projects.LblSexe;
            GVPatientExport.Columns[5].HeaderText = Resources.Projects.LblFamillySituation;
            GVPatientExport.Columns[6].HeaderText = Resources.Projects.LblBreak;
            GVPatientExport.Columns[7].HeaderText = Resources.Projects.LblBreakDate;
            GVPatientExport.Columns[8].HeaderText = Resources.Projects.LblBreakSubject;
            GVPatientExport.Columns[9].HeaderText = Resources.Projects.LblStopFlag;            
            GVPatientExport.Columns[10].HeaderText = Resources.Projects.LblCompletedProgramm;
            GVPatientExport.Columns[11].HeaderText = Resources.Projects.LblStopDate;
            GVPatientExport.Columns[12].HeaderText = Resources.Projects.LblStopSubject;
            GVPatientExport.Columns[13].HeaderText = Resources.Projects.LblAdr;
            // The edit and delete columns start hidden and IsAuthorized starts false, so rights
            // from an earlier call do not carry over. Any UPDATE entry in the list turns them back
            // on.
            GVPatient.Columns[0].Visible = false;
            GVPatient.Columns[1].Visible = false;

            IsAuthorized = false;
            List<TreatmentAuthorization> lstTreatmentAuthorization = new List<TreatmentAuthorization>();
            // The authorization list is looked up by user name and patient treatment code. Entries
            // other than UPDATE change nothing here, and an empty list leaves the user read-only.
            lstTreatmentAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Commun.PATIENTMANAGERTREAT, Profile.Culture);
            foreach (var item in lstTreatmentAuthorization)
            {
                if (item.AuthorizationCode == "UPDATE")
                {
                    GVPatient.Columns[0].Visible = true;
                    GVPatient.Columns[1].Visible = true;
                    IsAuthorized = true;
                }
            }

            // Both grids are rebound so the new header texts and column visibility take effect;
            // GVPatient keeps whatever data source it already had.
            GVPatient.DataBind();
            GVPatientExport.DataBind();
        }
        
        /// <summary>
        /// Shows or hides the name, first name and confidential data columns, together with their
        /// filter boxes and buttons, based on the access code of the logged-in user.
        /// </summary>
        private void ShowConfidentialInformation()
        {
            Objects.Users.User obUser = new Objects.Users.User();
            obUser = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

            // suppression des colonnes pour les utilisateurs sans l'acces aux informations confidentielles
            GVPatient.Width = Unit.Pixel(2900);
            PnllFilter.Width = Unit.Pixel(2900);
            // Only an access code of exactly "1" shows the columns; any other value, empty
            // included, hides them.
            if (obUser.AccesCode == "1")
            {
                GVPatient.Columns[3].Visible = true;
                GVPatient.Columns[4].Visible = true;
                GVPatient.Columns[11].Visible = true;
                TxtFilterName.Visible = true;
                TxtFilterFirstName.Visible = true;
                TxtFilterConfidentialData.Visible = true;
                ImgBtnFilter1.Visible = true;
                ImgBtnFilter2.Visible = true;
                ImgBtnFilter8.Visible = true;                
            }
            else
            {
                GVPatient.Columns[3].Visible = false;
                GVPatient.Columns[4].Visible = false;
                GVPatient.Columns[11].Visible = false;
                TxtFilterName.Visible = false;
                TxtFilterFirstName.Visible = false;
                TxtFilterConfidentialData.Visible = false;
                ImgBtnFilter1.Visible = false;
                ImgBtnFilter2.Visible = false;
                ImgBtnFilter8.Visible = false;

                GVPatient.Width = Unit.Pixel(Convert.ToInt32(GVPatient.Width.Value) - 400);
                PnllFilter.Width = GVPatient.Width;  
            }
        }

        /// <summary>
        /// Fires for each row the grid binds. It puts edit and delete tooltips on columns 0 and 1,
        /// attaches the row's click attributes for this page and theme, and adds the image
        /// arguments.
        /// </summary>
        protected void GVPatient_RowDataBound(object sender, GridViewRowEventArgs e)
        {

            ///<summary>
            ///tooltip des images operationnels  
            /// </summary>
            Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            
            //appel du perapage au clique
            Commun.RowAddAttributes(e, this,this.Page, Profile.Theme);

            //Ajout des arguments a l'image
            Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// Rebinds the grid to the session view and marks it to be sent back after an Anthem
        /// callback. It does not change the selection or the page; callers set those first.
        /// </summary>
        public void BindData()
        {
            GVPatient.DataSource = CurrentViewList;
            GVPatient.DataBind();
            GVPatient.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Binds the grid, moves the stored row and page to wherever the selected patient now sits,
        /// then applies that selection. Session["PatientCurrentIndex"] must already hold an int,
        /// because it is unboxed directly.
        /// </summary>
        public void FillGridViewPatient()
        {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["PatientCurrentIndex"]);
            FillLblCurrentItem();

        }

        /// <summary>
        /// Makes a row on the current page the selection and syncs the session copies of row, page
        /// and the patient's key values. A row index at or past the row count falls back to 0: with
        /// 5 rows, value 7 becomes 0.
        /// </summary>
        private void InitializeSession(int value)
        {

            if (value >= GVPatient.Rows.Count)
            {
                value = 0;
            }
            GVPatient.SelectedIndex = value;
            Session["PatientCurrentIndex"] = value;
            // The stored page is applied only when it is below PageCount; otherwise the stored
            // page is set to PageCount and the grid keeps its current page. The rebind comes after
            // PageIndex is set, so the selected data key is read from that page's rows.
            if ((int)Session["PatientCurrentPageIndex"] < GVPatient.PageCount)
            {
                GVPatient.PageIndex = (int)Session["PatientCurrentPageIndex"];
            }
            else
            {
                Session["PatientCurrentPageIndex"] = GVPatient.PageCount;
            }
            BindData();

            // With no selected row, for example on an empty view, the three codes become empty
            // strings, so nothing from an earlier selection stays in session.
            if (GVPatient.SelectedDataKey != null)
            {
                PatientCode = GVPatient.SelectedDataKey["PatientCode"].ToString();
                StopFlagCode = GVPatient.SelectedDataKey["StopFlagCode"].ToString();
                BreakFlagCode = GVPatient.SelectedDataKey["BreakFlagCode"].ToString();
   
            }
            else
            {
                PatientCode = "";
                StopFlagCode = "";
                BreakFlagCode = "";
            }

            FillLblCurrentItem();
        }

        private void InitializeSessionList()
        {
            // Loads the project's full patient list for the chosen status: ALL, INACTIF, or active
            // patients for any other value, including no selection.
            if (RbtPatients.SelectedValue == "ALL")
            {
                Session["PatientList"] = BLL.ProjectManager.PatientList("ProjectCode", ProjectCode, Profile.Culture);
            }
            else if (RbtPatients.SelectedValue == "INACTIF")
            {
                Session["PatientList"] = BLL.ProjectManager.PatientList("Inactif", ProjectCode, Profile.Culture);
            }
            else
            {
                Session["PatientList"] = BLL.ProjectManager.PatientList("Actif", ProjectCode, Profile.Culture);
            }
        }

        /// <summary>
        /// Permet de définir le menu patient.
        /// </summary>
        private void FillMenuPatient()
        {
            // The menu is cleared first because it is rebuilt on every project change. Item 0 is
            // the drop-down root shown as an image; Session["SitePath"] must be set, or ToString
            // throws.
            MnuPatient.Items.Clear();
            Commun.SetStyleMnuCmd(MnuPatient);
            MnuPatient.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            // Write actions are added only when the project can be updated and the user holds
            // UPDATE; otherwise the root item has no sub items.
            if (Commun.IsUpdatedProject(ProjectCode) && this.IsAuthorized)
            {
                MnuPatient.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
                MnuPatient.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
                MnuPatient.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
                MnuPatient.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.MnuPatientResponsibilitie, "Responsible"));
                MnuPatient.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuAddress, "Adr"));
                // The two quota items are added for any ProportioningTypeCode other than "3". This
                // costs one more project lookup each time the menu is built.
                if (BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture).ProportioningTypeCode != "3")
                {
                    MnuPatient.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.MnuQuotasOutOfVisite, "Qutas"));
                    MnuPatient.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.MnuQuotasCancel, "CancelQutas"));
                }
            }

            // Marks the menu panel for re-rendering so the rebuilt menu reaches the browser after
            // a callback.
            PnlMenuPatient.UpdateAfterCallBack = true;
        }

        #endregion

        #region "Filtre"

        /// <summary>
        /// FindAll predicate. A patient is kept only when none of the checks returns true; the
        /// first check that returns true drops the patient and skips the rest. Text fields use
        /// Commun.IsEquals and date labels use Commun.IsEqualsDate.
        /// </summary>
        private bool PrdicateFilter(Objects.Projects.Patient obj)
        {
            /// <summary>
            /// Colone numeroen ligne : C'est un code alors on ne gere pas les *.
            /// **/
            if (Commun.IsEquals(TxtFilterPatientCode, obj.PatientCode)) { return false; }

            /// <summary>
            /// Recherche sur les textbox de filtration de l'entete
            /// **/
            if (Commun.IsEquals(TxtFilterName, obj.Name)) { return false; }
            if (Commun.IsEquals(TxtFilterFirstName, obj.FirstName)) { return false; }
            if (Commun.IsEqualsDate(TxtFilterBeginTreatementDateLabel, obj.BeginTreatementDateLabel)) { return false; }
            if (Commun.IsEqualsDate(TxtFilterInscriptionDateLabel, obj.InscriptionDateLabel)) { return false; }
            // BirthDateLabel goes through ToString before the date comparison, while the other
            // date labels are passed as they are. The birth date box is read straight from the
            // control and is not part of the session filter object.
            if (Commun.IsEqualsDate(TxtFilterBirthDate, obj.BirthDateLabel.ToString())) { return false; }
            if (Commun.IsEquals(TxtFilterSexLabel, obj.SexLabel)) { return false; }
            if (Commun.IsEquals(TxtFilterFamilySituationLabel, obj.FamilySituationLabel)) { return false; }                           
            if (Commun.IsEquals(TxtFilterConfidentialData, obj.ConfidentialData)) { return false; }
            if (Commun.IsEquals(TxtFilterAddressComplete, obj.AddressComplete)) { return false; }
            
            // Break and stop each have a flag, a date and a subject box; the flags use the text
            // comparison and the dates the date comparison.
            if (Commun.IsEquals(TxtPatientFilterBreakFlag, obj.BreakFlagLabel)) { return false; }            
            if (Commun.IsEqualsDate(TxtPatientFilterBreakDate, obj.BreakDateLabel)) { return false; }
            // The subject boxes go through the text comparison, because they hold subjects.
            if (Commun.IsEquals(TxtPatientFilterBreakSubject, obj.BreakSubject)) { return false; }
            if (Commun.IsEquals(TxtPatientFilterStopFlag, obj.StopFlagLabel)) { return false; }
            if (Commun.IsEqualsDate(TxtPatientFilterStopDate, obj.StopDateLabel)) { return false; }
            // The stop subject box is compared with StopLabel, and the save and restore methods
            // map the same box to StopLabel.
            if (Commun.IsEquals(TxtPatientFilterStopSubject, obj.StopLabel)) { return false; }

            // Status, end-of-program flag and end-of-program date are checked last; their boxes
            // are saved and restored through the session filter like the others.
            if (Commun.IsEquals(TxtFilterStatusLabel, obj.StatusLabel)) { return false; }            
            if (Commun.IsEquals(TxtFilterEndOfProgrammFlagLabel, obj.EndOfProgrammFlagLabel)) { return false; }
            if (Commun.IsEqualsDate(TxtFilterDateEndOfProgramm, obj.DateEndOfProgrammLabel)) { return false; }

            return true;
        }

        /// <summary>
        /// Puts the stored filter back into the header boxes. Session["PatientFilter"] must hold a
        /// Patient object, because the cast is unchecked. When Flag is false every box is emptied;
        /// FilterGridViewPatient sets Flag to true, so after one filtering pass the boxes are
        /// refilled from the stored values.
        /// </summary>
        private void PositionFilterGridViewPatient()
        {

             

            //<summary>
            //Mise a jour du filtre pour les champs cachés :  Param:Session(VariableCache)
            //**/
            if (((Objects.Projects.Patient)Session["PatientFilter"]).Flag)
            {
                TxtFilterPatientCode.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).PatientCode;
                TxtFilterName.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).Name;
                TxtFilterFirstName.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).FirstName;
                TxtFilterSexLabel.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).SexLabel;
                TxtFilterFamilySituationLabel.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).FamilySituationLabel; 
                TxtFilterConfidentialData.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).ConfidentialData;
                TxtFilterAddressComplete.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).AddressComplete;
                TxtPatientFilterBreakFlag.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).BreakFlagLabel;
                TxtPatientFilterBreakDate.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).BreakDateLabel;
                TxtPatientFilterBreakSubject.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).BreakSubject;
                TxtPatientFilterStopFlag.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).StopFlagLabel;
                TxtPatientFilterStopDate.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).StopDateLabel;
                TxtPatientFilterStopSubject.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).StopLabel;
                TxtFilterStatusLabel.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).StatusLabel;
                TxtFilterDateEndOfProgramm.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).DateEndOfProgrammLabel;
                TxtFilterEndOfProgrammFlagLabel.Text = ((Objects.Projects.Patient)Session["PatientFilter"]).EndOfProgrammFlagLabel;

            }
            else
            {
                // The begin-of-treatment, inscription and birth date boxes are not listed here or
                // in the restore branch, so this method neither clears nor restores them.
                TxtFilterPatientCode.Text = "";
                TxtFilterName.Text = "";
                TxtFilterFirstName.Text = "";
                TxtFilterSexLabel.Text = "";
                TxtFilterFamilySituationLabel.Text = "";                
                TxtFilterConfidentialData.Text = "";
                TxtFilterAddressComplete.Text = "";
                TxtPatientFilterBreakFlag.Text = "";
                TxtPatientFilterBreakDate.Text = "";
                TxtPatientFilterBreakSubject.Text = "";
                TxtPatientFilterStopFlag.Text = "";
                TxtPatientFilterStopDate.Text = "";
                TxtPatientFilterStopSubject.Text = "";
                TxtFilterStatusLabel.Text = "";
                TxtFilterDateEndOfProgramm.Text = "";
                TxtFilterEndOfProgrammFlagLabel.Text = "";
            }
        }


        /// <summary>
        /// Copies the current box texts into the session filter and marks it active, then rebuilds
        /// the view from Session["PatientList"] with PrdicateFilter, sorts it with the stored sort
        /// settings and refills the grid. Session["PatientList"] must be loaded first, because
        /// FindAll on a null list throws.
        /// </summary>
        private void FilterGridViewPatient()
        {
            //<summary>
            // Mise a jour du filtre
            /// </summary>
            ((Objects.Projects.Patient)Session["PatientFilter"]).Flag = true;
            ((Objects.Projects.Patient)Session["PatientFilter"]).PatientCode = TxtFilterPatientCode.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).Name = TxtFilterName.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).FirstName = TxtFilterFirstName.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).SexLabel = TxtFilterSexLabel.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).FamilySituationLabel = TxtFilterFamilySituationLabel.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).ConfidentialData = TxtFilterConfidentialData.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).AddressComplete = TxtFilterAddressComplete.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).BreakFlagLabel = TxtPatientFilterBreakFlag.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).BreakDateLabel = TxtPatientFilterBreakDate.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).BreakSubject = TxtPatientFilterBreakSubject.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).StopFlagLabel = TxtPatientFilterStopFlag.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).StopDateLabel = TxtPatientFilterStopDate.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).StopLabel = TxtPatientFilterStopSubject.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).StatusLabel = TxtFilterStatusLabel.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).DateEndOfProgrammLabel = TxtFilterDateEndOfProgramm.Text;
            ((Objects.Projects.Patient)Session["PatientFilter"]).EndOfProgrammFlagLabel = TxtFilterEndOfProgrammFlagLabel.Text;

            ///<summary>
            ///Init du filtre sur la gridview
            /// **/
            CurrentViewList = ((List<Objects.Projects.Patient>)Session["PatientList"]).FindAll(PrdicateFilter);
            // FindAll returns a new list, so sorting changes only the view, never the loaded list;
            // the stored column and direction are applied again after every refilter.
            SortData();
            FillGridViewPatient();
        }

        #endregion

        #region "Row de la gridview"

        #region "Clique sur les images row pour l'édition et la suppression"

        /// <summary>
        /// Handles a click on a row's edit image. Only clicks inside the top-left 15 by 15 pixels
        /// of the image count, and CommandArgument is read as the row index on the page.
        /// </summary>
        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton btn = (Anthem.ImageButton)sender;

            //gére le clique que sur l'image 
            if ((e.X < 15) & (e.Y < 15) & btn != null)
            {
                //double clique
                if (GVPatient.SelectedIndex == Convert.ToInt32(btn.CommandArgument))
                {
                    //ouverture en pop up de l'edition/affichage
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/PatientEdit.aspx?ProjectCode=" + ProjectCode + "&PatientCode=" + PatientCode + "\",'PatientEdit','left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                }
                else
                {
                    //prevent du postback de bug de suppression lors du double clique.
                    if (!IsFirstEdit)
                    {
                        IsFirstEdit = true;
                        return;
                    }

                    if (IsFirstEdit)
                    {
                        IsFirstEdit = false;

                        //premier clique
                        InitializeSession(Convert.ToInt32(btn.CommandArgument));

                        //ouverture en pop up de l'edition/affichage
                        Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/PatientEdit.aspx?ProjectCode=" + ProjectCode + "&PatientCode=" + PatientCode + "\",'PatientEdit','left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                    }
                }
            }
        }

        /// <summary>
        /// Selects the clicked row, then counts the patient's dependencies. With none, a plain
        /// confirmation is raised; otherwise the delete option page opens. Both paths pass
        /// PatientDelete as the delegate to run once confirmed.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton btn = (Anthem.ImageButton)sender;

            //gére le clique que sur l'image 
            if ((e.X < 15) & (e.Y < 15) & btn != null)
            {
                InitializeSession(Convert.ToInt32(btn.CommandArgument));

                // The dependency key joins the project and patient codes with a hyphen: project P1
                // and patient 12 give P1-12.
                int Res = Commun.DependencyCount("00", "PATIENT", ProjectCode + "-" + PatientCode);
                if(Res == 0)
                {
                    BLL.Delegate fonction = new BLL.Delegate(PatientDelete);
                    BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", PatientCode), fonction);
                }
                else
                {
                    BLL.Delegate fonction = new BLL.Delegate(PatientDelete);
                    OptionDelete(fonction);
                } 
            }
        }

        /// <summary>
        /// Stores the delegate in the session Message object with FunctionType FUNCTION, then
        /// queues client script that opens the delete option page. Session["Message"] must already
        /// hold a Message object.
        /// </summary>
        public void OptionDelete(BLL.Delegate function)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";

            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ConfirmDeletePatient.aspx?PatientLabel=" + PatientCode + "','Option','left=300,top=150,width=350,height=215,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }

        /// <summary>
        /// Does the same as OptionDelete, but writes the script straight into the response; the
        /// menu handler, which writes its scripts the same way, uses this variant.
        /// </summary>
        public void OptionDeletePost(BLL.Delegate function)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";

            Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ConfirmDeletePatient.aspx?PatientLabel=" + PatientCode + "','Option','left=300,top=150,width=350,height=215,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0'); </script></body>");
        }

        #endregion

        /// <summary>
        /// Selecting a row through the grid's own select command also goes through
        /// InitializeSession, which stores the row and the patient codes.
        /// </summary>
        protected void GVPatient_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }

        #endregion

        #region "Tri"

        /// <summary>
        /// Flips the stored direction on every sort click, whichever column is clicked: Ascending
        /// becomes Descending, and any other value, empty included, becomes Ascending. The new
        /// column is then stored, the view sorted and rebound, and the selection moved to wherever
        /// the selected patient landed.
        /// </summary>
        protected void GVPatient_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((Objects.Projects.Patient)Session["PatientFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Objects.Projects.Patient)Session["PatientFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Objects.Projects.Patient)Session["PatientFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((Objects.Projects.Patient)Session["PatientFilter"]).SortColumn = e.SortExpression;

            SortData();
            BindData();

            SetNewIndexs();
            InitializeSession((int)Session["PatientCurrentIndex"]);
        }

        #endregion

        #region "Evenements"

        #region "Menu"

        /// <summary>
        /// Dispatches on the menu item's command name; actions that open a window write a script
        /// block into the response. Every action except New requires a selected row.
        /// </summary>
        protected void MnuPatient_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            String CommandName = e.CommandName;
            int iResult;
            BLL.Delegate MyDelegate;

            switch (CommandName)
            {
                #region "Nouveau patient"

                case "New":

                    // New still puts the current PatientCode in the URL, which is empty when no
                    // patient has been selected.
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/PatientAdvancedParameter.aspx?ProjectCode=" + ProjectCode + "&PatientCode=" + PatientCode + "\",'PatientNew','left=10,top=150,width=980,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");

                    break;

                #endregion

                #region "Edition du patient"

                case "Edit":

                    if (GVPatient.SelectedDataKey != null)
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/PatientEdit.aspx?ProjectCode=" + ProjectCode + "&PatientCode=" + PatientCode + "\",'PatientEdit','left=320,top=200,width=328,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }

                    break;

                #endregion

                #region "Gestion d'adresse"

                case "Adr":
                    
                    if (GVPatient.SelectedDataKey != null)
                    {
                        // The address page gets the patient code both as the field code and as the
                        // corporate name, with the field name PATIENT.
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/AddressEdit.aspx?FieldName=PATIENT&FieldCode=" + PatientCode + "&CorporateName=" + PatientCode + "\",'AddressEdit','left=300,top=120,width=326,height=470,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }


                    break;

                #endregion 

                #region "Suppression de patient"

                case "Delete":

                    if (GVPatient.SelectedDataKey != null)
                    {
                        // Uses the same dependency check as Row_Deleting, with the post variants
                        // of the confirm and option windows.
                        iResult = Commun.DependencyCount("00", "PATIENT", ProjectCode + "-" + PatientCode);
                        if(iResult == 0)
                        {
                            MyDelegate = new BLL.Delegate(PatientDelete);
                            BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", PatientCode), MyDelegate);
                        }
                        else
                        {
                            MyDelegate = new BLL.Delegate(PatientDelete);
                            OptionDeletePost(MyDelegate);
                        } 
                    }

                    break;

                #endregion

                #region "Gestion des responsabilitées du patients."

                case "Responsible":

                    if (GVPatient.SelectedDataKey != null)
                    {
                        // Responsibilities can be managed only for patients whose stop and break
                        // flags are both "0"; any other value shows the MsgPatientIsBreaked alert.
                        if (StopFlagCode == "0" && BreakFlagCode == "0")
                        {
                            Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/PatientResponsibilitie.aspx?ProjectCode=" + ProjectCode + "&PatientCode=" + PatientCode + "\",'PatientResponsibilitie','left=10,top=150,width=980,height=405,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                        }
                        else
                        {
                            BLL.MessageManager.AlertPost("MsgPatientIsBreaked");
                        }
                    }

                    break;

                #endregion

                #region "Gestion du patient"

                case "Qutas":

                    if (GVPatient.SelectedDataKey != null)
                    {
                        if (StopFlagCode == "0" && BreakFlagCode == "0")
                        {
                            Objects.Projects.PatientResponsibilitie obPatientResponsibilitie = new Objects.Projects.PatientResponsibilitie();
                            // Looks up the patient's last responsibles as of now. An empty
                            // PatientCode on the result means none was found, and
                            // MsgPatientDontHaveCare is shown instead of the window.
                            obPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);
                            if (!string.IsNullOrEmpty(obPatientResponsibilitie.PatientCode))
                            {
                                Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/PatientRectifQuotas.aspx?Mode=Patient&ProjectCode=" + ProjectCode + "&PatientCode=" + PatientCode + "\",'PatientEdit','left=320,top=200,width=328,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                            }
                            else
                            {
                                BLL.MessageManager.AlertPost("MsgPatientDontHaveCare");
                            }
                        }
                        else
                        {
                            BLL.MessageManager.AlertPost("MsgPatientIsBreaked");
                        }
                    }

                    break;

                // Makes the same checks as Qutas, then opens the cancel page with Mode=Patient.
                case "CancelQutas":

                    if (GVPatient.SelectedDataKey != null)
                    {
                        if (StopFlagCode == "0" && BreakFlagCode == "0")
                        {
                            Objects.Projects.PatientResponsibilitie obPatientResponsibilitie = new Objects.Projects.PatientResponsibilitie();
                            obPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);
                            if (!string.IsNullOrEmpty(obPatientResponsibilitie.PatientCode))
                            {
                                Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/PatientCancelQuotas.aspx?Mode=Patient&ProjectCode=" + ProjectCode + "&PatientCode=" + PatientCode + "\",'PatientCancelQuotas','left=100,top=250,width=810,height=300,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                            }
                            else
                            {
                                BLL.MessageManager.AlertPost("MsgPatientDontHaveCare");
                            }
                        }
                        else
                        {
                            BLL.MessageManager.AlertPost("MsgPatientIsBreaked");
                        }
                    }

                    break;

                #endregion

            }
        }

        /// <summary>
        /// Runs as the confirmation delegate. It takes the patient from the view at the index
        /// Commun.GetIndex derives from the stored row, and does nothing when that index is past
        /// the end of the view.
        /// </summary>
        private void PatientDelete()
        {
            Objects.Projects.Patient obPatient = new Objects.Projects.Patient();
            int iIndex = Commun.GetIndex(GVPatient, (int)Session["PatientCurrentIndex"]);
            if (CurrentViewList.Count > iIndex)
            {
                obPatient = CurrentViewList[iIndex];
                //Delete de la ligne.
                Objects.Projects.PatientResponsibilitie obPatientResponsibilitie = new Objects.Projects.PatientResponsibilitie();
                // The active responsibility is read before the delete call, so its DoctorKey is
                // still available for the batch treatment afterwards.
                obPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("Active", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);

                //Mise a zero du code patient sur l'arrivées.
                BLL.ProjectManager.PatientDelete("ClearPatient", obPatient.ProjectCode, obPatient.PatientCode);
                Project obProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                // The batch code depends on the project's ProportioningTypeCode: "3" or "1" picks
                // the first branch, any other value the second. Without a doctor key no batch runs
                // in either branch.
                if (obProject.ProportioningTypeCode == "3" || obProject.ProportioningTypeCode == "1")
                { 
                    if (!string.IsNullOrEmpty(obPatientResponsibilitie.DoctorKey))
                    {
                        BLL.ProjectManager.BatchTreatment("05", ProjectCode, PatientCode, "", DateTime.Now, obPatientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);
                    }
                }
                else
                { 
                    if (!string.IsNullOrEmpty(obPatientResponsibilitie.DoctorKey))
                    {
                        BLL.ProjectManager.BatchTreatment("04", ProjectCode, PatientCode, "", DateTime.Now, obPatientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);
                    }
                }

                // The stored row steps back by one unless it is already 0: with row 4 selected,
                // the new row is 3. SetNewIndexs leaves this value alone because the deleted code
                // is no longer in the view.
                if (((int)Session["PatientCurrentIndex"]) > 0)
                {
                    Session["PatientCurrentIndex"] = (int)Session["PatientCurrentIndex"] - 1;
                }

                // Reloads the list from the data layer and reruns the filter, so the grid and the
                // counters reflect the deletion.
                InitializeSessionList();
                PositionFilterGridViewPatient();
                FilterGridViewPatient();
            }
        }

        #endregion

        #region "Export"

        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Export rows come from the whole filtered view, not just the visible page.
            // InitDataExport is called whether or not there are rows, but the option window opens
            // only when there is at least one; an empty view shows MsgPrintDataIsNull.
            List<EditionData> lstdata = ListEdition(CurrentViewList);
            List<EditionFilter> Filters = LstFilter();

            Edition.InitDataExport(GetTitle(), lstdata, Filters, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            if (lstdata.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Nom du fichier temporaire à générer.
        /// </summary>
        /// <returns></returns>
        private string GetFileName()
        {
            //Recherche de fichier temporaire.
            Commun.ClearTemp(this.Page.User.Identity.Name);

            //Nom du fichier.
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Spécifier le rapport a imprimé
        /// </summary>
        /// <returns></returns>
        private string GetPath()
        {
            ///<summary>
            ///Chemin du rapport
            /// </summary>
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/PatientList.rpt");
        }

        /// <summary>
        /// Spécifier le titre de l'état
        /// </summary>
        /// <returns></returns>
        private string GetTitle()
        {
            // The title is the SIMEDITION reference label whose key is the patient treatment code
            // followed by "01", looked up in the user's culture.
            string strCodePage = Commun.PATIENTMANAGERTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode",strCodePage,"SIMEDITION",Profile.Culture);
        }

        /// <summary>
        /// Liste les filters.
        /// </summary>
        /// <returns></returns>
        private List<EditionFilter> LstFilter()
        {
            // Pairs export column headers with the current filter texts for the report's filter
            // section. The indexes refer to GVPatientExport, so 6 and 9 are the break and stop
            // headers, and 10 carries an empty value.
            List<EditionFilter> lstdata = new List<EditionFilter>();
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[0].HeaderText, TxtFilterPatientCode.Text));
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[1].HeaderText, TxtFilterBeginTreatementDateLabel.Text, ExportDataType.DateTime));
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[2].HeaderText, TxtFilterInscriptionDateLabel.Text, ExportDataType.DateTime));
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[3].HeaderText, TxtFilterBirthDate.Text, ExportDataType.DateTime));
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[4].HeaderText, TxtFilterSexLabel.Text));
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[5].HeaderText, TxtFilterFamilySituationLabel.Text));
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[6].HeaderText, TxtPatientFilterBreakFlag.Text, ExportDataType.DateTime));
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[9].HeaderText, TxtPatientFilterStopFlag.Text, ExportDataType.DateTime));
            lstdata.Add(new EditionFilter(GVPatientExport.Columns[10].HeaderText, ""));
            return lstdata;
        }

        /// <summary>
        /// Maps each patient to an EditionData row in view order. The break, stop and
        /// end-of-program fields join the flag label and date label with a space, so two empty
        /// labels give a single space. DataField10 carries the profile theme on every row.
        /// </summary>
        public List<EditionData> ListEdition(List<Objects.Projects.Patient> lstData)
        {
            List<EditionData> lstdata = new List<EditionData>(); 
            EditionData eddata;

            foreach (var item in lstData)
            {
                eddata = new EditionData();
                eddata.DataField1 = item.PatientCode;
                eddata.DataField2 = item.BeginTreatementDateLabel;
                eddata.DataField3 = item.InscriptionDateLabel;
                eddata.DataField4 = item.BirthDateLabel.ToString();
                eddata.DataField5 = item.SexLabel;
                eddata.DataField6 = item.FamilySituationLabel;
                eddata.DataField7 = item.BreakFlagLabel + " " + item.BreakDateLabel;
                eddata.DataField8 = item.StopFlagLabel + " " + item.StopDateLabel;
                eddata.DataField9 = item.EndOfProgrammFlagLabel + " " + item.DateEndOfProgrammLabel;
                eddata.DataField10 = Profile.Theme;
                lstdata.Add(eddata);
            }

            return lstdata;
        }
        
        private string GetFilterLabel()
        {
            // Both filter label methods return empty strings, and InitDataExport receives these as
            // the filter labels.
            return "";
        }
        /// <summary>
        /// Tableau de Filtre pour le PDF.
        /// **/
        private string GetFilterLabelForPDF()
        {
            return "";
        }        
        
        #endregion

        #region "Filter Image Event"

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Reapplies every filter box from its current text, not just one box, then recomputes
            // the row and page of the selected patient.
            FilterGridViewPatient();
            SetNewIndexs();
        }

        /// <summary>
        /// Retour d'un cran dans la pagination de la gridview.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Steps back one page unless already on page 0; FillPageGrid then selects the first
            // row of the new page.
            if ((int)Session["PatientCurrentPageIndex"] != 0)
            {
                Session["PatientCurrentPageIndex"] = (int)Session["PatientCurrentPageIndex"] - 1;
            
                FillPageGrid();
            }
        }

        /// <summary>
        /// Passe à la page suivante dans la pagination de la gridview.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Moves forward unless on the last page, which is PageCount - 1: with 4 pages, page
            // index 3 is the last.
            if ((int)Session["PatientCurrentPageIndex"] != this.GVPatient.PageCount - 1)
            {
                Session["PatientCurrentPageIndex"] = (int)Session["PatientCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Va à la premiere page dans la pagination de la gridview.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Always jumps to page 0, even when already there, which also resets the selection to
            // the first row.
            Session["PatientCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Retourne d'un element dans la pagination de la gridview.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection up one row within the current page only. Row 0 and no selection
            // (-1) are left as they are, and it never crosses to the previous page.
            if (GVPatient.SelectedIndex != 0 && GVPatient.SelectedIndex != -1)
            {
                InitializeSession(this.GVPatient.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// Passe à l'element suivant dans la pagination de la gridview.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves down one row unless the selection is the last row of the page. With no
            // selection and rows present, -1 + 1 selects row 0; on an empty page nothing happens,
            // since -1 equals Rows.Count - 1.
            if (GVPatient.SelectedIndex != (this.GVPatient.Rows.Count - 1))
            {
                InitializeSession(this.GVPatient.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Va à la derniere page dans la pagination de la gridview.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the last page unless already there.
            if ((int)Session["PatientCurrentPageIndex"] != this.GVPatient.PageCount - 1)
            {
                Session["PatientCurrentPageIndex"] =  this.GVPatient.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Selects row 0 of the stored page through InitializeSession, which applies that page,
        /// then writes the page label one-based: page index 2 of 5 shows Page : 3 / 5. With no
        /// rows, the raw zero-based index is shown.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (GVPatient.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVPatient.PageIndex.ToString() + " / " + GVPatient.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVPatient.PageIndex + 1).ToString() + " / " + GVPatient.PageCount.ToString();
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Writes the position counter and the page label. The position is the selected row's index
        /// from Commun.GetIndex plus one, over the size of the whole view: if GetIndex returns 12
        /// and the view holds 40 patients, the label ends with 13 / 40.
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVPatient.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVPatient, GVPatient.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            // Uses the same page label rule as FillPageGrid.
            if (GVPatient.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVPatient.PageIndex.ToString() + " / " + GVPatient.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVPatient.PageIndex + 1).ToString() + " / " + GVPatient.PageCount.ToString();
            }
        }

        private bool PrdicateKey(Objects.Projects.Patient obj)
        {
            // Matches the patient whose code equals the selected PatientCode; SetNewIndexs uses
            // this to find that patient again after filtering or sorting.
            if (obj.PatientCode == PatientCode)
            {
                return true;
            }
            return false;
        }

        public void SetNewIndexs()
        {
            // Converts the selected patient's position in the whole view into a row and a page:
            // position 23 with a page size of 10 gives row 3 on page 2. If the patient is not in
            // the view, the stored values stay as they were.
            int Index = CurrentViewList.FindIndex(PrdicateKey);

            //not equals -1
            if (Index != -1)
            {
                Session["PatientCurrentIndex"] = Index % GVPatient.PageSize;
                Session["PatientCurrentPageIndex"] = Index / GVPatient.PageSize;
            }
        }

        private void SortData()
        {
            // Sorts the session view in place with a PatientCollection comparer built from the
            // stored direction and column; Session["PatientFilter"] must hold a Patient object.
            CurrentViewList.Sort(new PatientCollection(((Objects.Projects.Patient)Session["PatientFilter"]).SortDirection, ((Objects.Projects.Patient)Session["PatientFilter"]).SortColumn));
        }

        #endregion 

        #region " Checked"

        protected void RbtPatients_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Switching the status radio reloads the list for that status, restores and reapplies
            // the filters, and reapplies confidential visibility, which also resets the grid
            // width.
            InitializeSessionList();
            PositionFilterGridViewPatient();
            FilterGridViewPatient();
            ShowConfidentialInformation();
        }

        #endregion

        #region "Survol"

        private void AddSabierToControls()
        {
            // Applies Commun.AddSurvol to the export and navigation buttons; Page_Load calls this
            // once, on the first load.
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }

        #endregion

        #endregion
    }
}
