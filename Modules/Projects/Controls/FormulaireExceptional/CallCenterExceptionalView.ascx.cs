/*
 * Shows a call-center screen for one patient follow-up form, spread over up to eight docking areas
 * under a patient and project header, with a visit selector, a visit-type list and a date picker.
 * State lives in the session: the code properties wrap session keys, and most methods read the
 * loaded FormDataHeader kept under "FormDataHeaderExceptional". The first request copies
 * query-string codes, fills the lists, loads the header and sets colors, and every request then
 * rebinds the areas. Save, validate and popup actions first run FillFormDataHeader on the areas,
 * and a date shift that needs confirmation parks its values in the session until the confirm
 * delegate runs.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;			



namespace Modules.Projects.Controls.FormulaireExceptional 
{
    /// <summary>
    ///		Description résumée de Modules_Projects_Controls_FormulaireExceptional_CallCenterExceptionalView.
    /// </summary>
    public class Modules_Projects_Controls_FormulaireExceptional_CallCenterExceptionalView : System.Web.UI.UserControl
    {

        #region Déclaration des variables

        /// <summary>
        /// Docking manager whose DockableObjects collection is walked by position in
        /// InitializeSessionList, BinData and FillFormDataHeader. The entry at index i-1 is
        /// expected to hold the Area control named "Area"+i.
        /// </summary>
        protected Telerik.WebControls.RadDockingManager RDM;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnFiche;
        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.ImageButton ImgBtnEdit;
        protected Anthem.Image ImgBtnCollapseAll;
        protected Anthem.Image ImgBtnExpandAll;
        protected Anthem.ImageButton ImgBtnValidate;
        protected Anthem.ImageButton ImgBtnCollapse;
        protected Anthem.ImageButton ImgBtnExpand;
        protected Anthem.Panel PnlMenuPrincipale;
        protected Anthem.Label LblFixedProject;
        protected Anthem.Label LblDataFixedProject;
        protected Anthem.Label LblHospitalDate;
        protected Anthem.Label LblDataHospitalDate;
        protected Anthem.Label LblEducator;
        protected Anthem.Label LblDataEducator;
        protected Anthem.Label LblMedicalStruct;
        protected Anthem.Label LblDataMedicalStruct;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblDataStatus;
        protected Anthem.Label LblAdesionDate;
        protected Anthem.Label LblDataAdesionDate;
        protected Anthem.Label LblCoordinateur;
        protected Anthem.Label LblDataCoordinateur;
        protected Anthem.Label LblArea;
        protected Anthem.Label LblDataArea;
        protected Anthem.Label LblConsentement;
        /// <summary>
        /// Shown as text: FillHeader puts the header's PatientSignFlagLabel here.
        /// </summary>
        protected Anthem.Label ChkConsentement;
        protected Anthem.Label LblDoctor;
        protected Anthem.Label LblDataDoctor;
        protected Anthem.Panel PnlMobileHeader;
        protected Anthem.Label LblQcm;
        /// <summary>
        /// Lists the patient's forms, with FollowupLabel as text and FormCode as value. Its
        /// selected value decides which form InitializeSessionList loads and which follow-up the
        /// save, validate and date-shift code acts on.
        /// </summary>
        protected Anthem.DropDownList DrpQcm;
        protected Anthem.ImageButton ImgBtnFirstForm;
        protected Anthem.ImageButton ImgBtnCurrentForm;
        protected Anthem.Label LblPatient;
        protected Anthem.Label LblDataFixedPatientCode;
        protected Anthem.Label LblDataFixedPatientFullName;
        protected Anthem.Label LblFormStatus;
        protected Anthem.Label LblDataFormStatus;
        protected Anthem.Label LblType;
        /// <summary>
        /// Visit-type list. Its selected value is written to the header's VisiteTypeCode on save
        /// and validate, and the value "NEW" opens the referential editor instead of choosing a
        /// type.
        /// </summary>
        protected Anthem.DropDownList DrpType;
        protected Anthem.Label LblDatePrevu;
        protected Anthem.Label LblDataDatePrevu;
        protected Anthem.Label LblDateReel;
        /// <summary>
        /// FillHeader loads this picker from the header's FormDate.
        /// DTPShiftingDate_OnSelectionChanged reacts to a pick, and ShiftingDate checks and stores
        /// the new date.
        /// </summary>
        protected Privetec.Web.Controls.DatePicker DTPShiftingDate;
        protected Anthem.Label LblQuotasPatient;
        protected Anthem.ImageButton ImgBtnQuotasPatient;
        protected Anthem.ImageButton ImgProject;
        protected Anthem.Panel PnlFixedHeader;
        /// <summary>
        /// The eight numbered groups form one area slot each: title label, collapse image, colored
        /// panel, dockable object and docking zone. GetObject and GetZone map a rank string from
        /// "1" to "8" onto these fields.
        /// </summary>
        protected Anthem.Label LblArea1;
        protected Anthem.Image ImgCollapseExpand1;
        protected Anthem.Panel PnlRadDockingZone1;
        protected Telerik.WebControls.RadDockableObject RadDockableObject1;
        protected Telerik.WebControls.RadDockingZone RadDockingZone1;
        protected Anthem.Label LblArea2;
        protected Anthem.Image ImgCollapseExpand2;
        protected Anthem.Panel PnlRadDockingZone2;
        protected Telerik.WebControls.RadDockableObject RadDockableObject2;
        protected Telerik.WebControls.RadDockingZone RadDockingZone2;
        protected Anthem.Label LblArea3;
        protected Anthem.Image ImgCollapseExpand3;
        protected Anthem.Panel PnlRadDockingZone3;
        protected Telerik.WebControls.RadDockableObject RadDockableObject3;
        protected Telerik.WebControls.RadDockingZone RadDockingZone3;
        protected Anthem.Label LblArea4;
        protected Anthem.Image ImgCollapseExpand4;
        protected Anthem.Panel PnlRadDockingZone4;
        protected Telerik.WebControls.RadDockableObject RadDockableObject4;
        protected Telerik.WebControls.RadDockingZone RadDockingZone4;
        protected Anthem.Label LblArea5;
        protected Anthem.Image ImgCollapseExpand5;
        protected Anthem.Panel PnlRadDockingZone5;
        protected Telerik.WebControls.RadDockableObject RadDockableObject5;
        protected Telerik.WebControls.RadDockingZone RadDockingZone5;
        protected Anthem.Label LblArea6;
        protected Anthem.Image ImgCollapseExpand6;
        protected Anthem.Panel PnlRadDockingZone6;
        protected Telerik.WebControls.RadDockableObject RadDockableObject6;
        protected Telerik.WebControls.RadDockingZone RadDockingZone6;
        protected Anthem.Label LblArea7;
        protected Anthem.Image ImgCollapseExpand7;
        protected Anthem.Panel PnlRadDockingZone7;
        protected Telerik.WebControls.RadDockableObject RadDockableObject7;
        protected Telerik.WebControls.RadDockingZone RadDockingZone7;
        protected Anthem.Label LblArea8;
        protected Anthem.Image ImgCollapseExpand8;
        protected Anthem.Panel PnlRadDockingZone8;
        protected Telerik.WebControls.RadDockableObject RadDockableObject8;
        protected Telerik.WebControls.RadDockingZone RadDockingZone8;
        protected Anthem.Panel PnlDetail;

        /// <summary>
        /// Typed view of the request's profile, which supplies Theme and Culture throughout the
        /// control. The as-cast yields null when the profile is not a ProfileCommon, and the member
        /// accesses that follow would then throw.
        /// </summary>
        protected global::ProfileCommon Profile
        {
            get
            {
                return HttpContext.Current.Profile as global::ProfileCommon;
            }
        }

        /// <summary>
        /// Typed view of the current application instance. The as-cast yields null when the
        /// instance is of another type.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance
        {
            get
            {
                return HttpContext.Current.ApplicationInstance as global::ASP.global_asax;
            }
        }

        #endregion

        #region Déclaration des proprietes

        /// <summary>
        /// Session-backed under "P_KeyWord". Like the other code properties below, it returns ""
        /// when the key is missing and stores whatever is assigned, so the value survives across
        /// requests of the same session. DrpType_SelectedIndexChanged sets it to "VISITETYPE" just
        /// before opening the referential popup.
        /// </summary>
        public string KeyWord
        {
            get
            {
                if (HttpContext.Current.Session["P_KeyWord"] != null)
                {
                    return HttpContext.Current.Session["P_KeyWord"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["P_KeyWord"] = value; }
        }

        /// <summary>
        /// Project code under "Form_ProjectCode". A first load fills it from the query string, and
        /// the save, validate and project-image handlers require it to be non-empty.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (HttpContext.Current.Session["Form_ProjectCode"] != null)
                {
                    return HttpContext.Current.Session["Form_ProjectCode"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["Form_ProjectCode"] = value; }
        }

        /// <summary>
        /// Patient code under "Form_PatientCode". It is set the same way as ProjectCode and passed
        /// with it to the follow-up lookups on this control.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (HttpContext.Current.Session["Form_PatientCode"] != null)
                {
                    return HttpContext.Current.Session["Form_PatientCode"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["Form_PatientCode"] = value; }
        }

        /// <summary>
        /// Selected form code under the session key spelled "FupExceptinalSelectedFormKey".
        /// FillDrpQcm restores the list selection from it, and the list handlers,
        /// CurrentOrCurrentForm and FormDataSave write the current selection back.
        /// UpdateFollowUpExecute reads this value rather than the list.
        /// </summary>
        public string FormCode
        {
            get
            {
                if (HttpContext.Current.Session["FupExceptinalSelectedFormKey"] != null)
                {
                    return HttpContext.Current.Session["FupExceptinalSelectedFormKey"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["FupExceptinalSelectedFormKey"] = value; }
        }

        /// <summary>
        /// Action code under "FupExceptinalSelectedActionKey". DrpQcm_SelectedIndexChanged
        /// refreshes it from the selected form's follow-up, and save and validate do nothing while
        /// it is empty. SetColorToPanel also passes it to BLL.ProjectManager.ActionGet.
        /// </summary>
        public string ActionCode
        {
            get
            {
                if (HttpContext.Current.Session["FupExceptinalSelectedActionKey"] != null)
                {
                    return HttpContext.Current.Session["FupExceptinalSelectedActionKey"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["FupExceptinalSelectedActionKey"] = value; }
        }

        /// <summary>
        /// Source key under "Form_SourceKey". Save and validate require it, and SetColorToPanel
        /// compares it with the header's source keys when deciding whether editing is locked.
        /// </summary>
        public string SourceKey
        {
            get
            {
                if (HttpContext.Current.Session["Form_SourceKey"] != null)
                {
                    return HttpContext.Current.Session["Form_SourceKey"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["Form_SourceKey"] = value; }
        }

        /// <summary>
        /// Destination key under "Form_DestinationKey". It is taken from the query string and must
        /// be non-empty before saving or validating.
        /// </summary>
        public string DestinationKey
        {
            get
            {
                if (HttpContext.Current.Session["Form_DestinationKey"] != null)
                {
                    return HttpContext.Current.Session["Form_DestinationKey"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["Form_DestinationKey"] = value; }
        }

        /// <summary>
        /// Form label under "FupExceptinalSelectedFormLabel"; it returns "" when unset.
        /// </summary>
        public string FormLabel
        {
            get
            {
                if (HttpContext.Current.Session["FupExceptinalSelectedFormLabel"] != null)
                {
                    return HttpContext.Current.Session["FupExceptinalSelectedFormLabel"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["FupExceptinalSelectedFormLabel"] = value; }
        }

        /// <summary>
        /// Chosen visit type under "Form_VisiteTypeCode". FillDrpType reselects it when the list is
        /// rebuilt, and choosing any type other than "NEW" stores it here.
        /// </summary>
        public string VisiteTypeCode
        {
            get
            {
                if (HttpContext.Current.Session["Form_VisiteTypeCode"] != null)
                {
                    return HttpContext.Current.Session["Form_VisiteTypeCode"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["Form_VisiteTypeCode"] = value; }
        }


        /// <summary>
        /// Follow-up code under "Form_FollowupCode". DTPShiftingDate_OnSelectionChanged writes it
        /// and ShiftingDate reads it, and ShiftingDate may run on a later request after a
        /// confirmation, so the code has to survive in the session.
        /// </summary>
        public string FollowupCode
        {
            get
            {
                if (HttpContext.Current.Session["Form_FollowupCode"] != null)
                {
                    return HttpContext.Current.Session["Form_FollowupCode"].ToString();
                }
                return "";
            }
            set { HttpContext.Current.Session["Form_FollowupCode"] = value; }
        }

        #endregion

        #region Overrides
        /// <summary>
        /// Setup is split between the first GET and later requests. The lists, header, captions and
        /// colors are prepared only when the request is not a postback. Item colors, client scripts
        /// and area binding run on every request, because the area question lists and the command
        /// handler attached by BinData must be rebuilt each time the control tree is recreated.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            if (!(Page.IsPostBack))
            {
                // Session["IsFirstLoad"] must hold a bool, because a missing entry makes the
                // unboxing cast throw. When it is true, codes present in the query string
                // overwrite the session copies, and absent ones leave them unchanged. When it is
                // false, the response gets a script that reloads the opener window instead. The
                // validate and project-image handlers and the confirmed date-shift path set it to
                // false, so a later plain load, such as the reload FormDataSave requests,
                // refreshes the opener.
                if ((bool)Session["IsFirstLoad"] == true)
                {

                    if (Request.QueryString["ProjectCode"] != null)
                        ProjectCode = Request.QueryString["ProjectCode"].ToString();

                    if (Request.QueryString["PatientCode"] != null)
                        PatientCode = Request.QueryString["PatientCode"].ToString();

                    if (Request.QueryString["SourceKey"] != null)
                        SourceKey = Request.QueryString["SourceKey"].ToString();

                    if (Request.QueryString["DestinationKey"] != null)
                        DestinationKey = Request.QueryString["DestinationKey"].ToString();

                }
                else
                {
                    //Cette ligne permettra de forcer l'actualisation de la liste des appeles
                    HttpContext.Current.Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }

                //Initialize calendar
                Objects.Commun.Commun.ApplySkinToCalendar(DTPShiftingDate, Profile.Theme, Profile.Culture);

                Objects.Commun.Commun.SetSginToRDM(RDM, Profile.Theme);

                // Must run before InitializeSessionList, which loads the header for
                // DrpQcm.SelectedValue. With an empty list that value is "", and the header is
                // requested for an empty form code.
                FillDrpQcm();

                // Filled before SetColorToPanel, which selects the header's visit type in this
                // list when that value is present.
                FillDrpType();

                // Loads or keeps the session header and clears the eight areas. FillHeader,
                // SetColorToPanel and BinData read the header it leaves in the session, so it has
                // to come first.
                InitializeSessionList();

                FillHeader(); 

                InitializeGlobalisation();

                SetColorToPanel();
            }

            // Runs on postbacks too, so the item colors of DrpType are set again on each request.
            SetItemsColors();

            // Client scripts are rebuilt on every request from the current theme, culture, site
            // path and client ids.
            AddSabierToControls();

            // Rebinds on every request, so the areas show the session header's data even after a
            // postback that did not reload it.
            BinData();

        }

        /// <summary>
        /// Resets every area for a new load. Positions 1 to DockableObjects.Count are used both as
        /// the index (i-1) and as the name suffix i. Dockable i-1 must therefore contain a control
        /// named "Area"+i, and GetZone(i) must hold "LblArea"+i. A missing control leaves Area
        /// null, and the Clear call throws.
        /// </summary>
        private void InitializeSessionList()
        {
            // Session["IsFormLoaded"] must hold a bool. When it is true, the header is re-read
            // from the database for the current project, patient and selected form. When it is
            // false, the existing session header is kept and the flag is set, so the next call
            // reloads. DrpType_SelectedIndexChanged clears the flag before the visit-type popup.
            if ((bool)Session["IsFormLoaded"] == true)
            {
                // SetColorToPanel reads the header type and project status from this object, and
                // BinData and FillHeader read its entries and display fields.
                Session["FormDataHeaderExceptional"] = BLL.ProjectManager.FillFormView("Formulaire", ProjectCode, PatientCode, DrpQcm.SelectedValue, Profile.Culture);
            }
            else
            {
                Session["IsFormLoaded"] = true;
            }

            for (int i = 1; i <= RDM.DockableObjects.Count; i++)
            {
                // Every area is expanded again, so a reload discards any collapsed state.
                RDM.DockableObjects[i - 1].Expanded = true;

                Modules_Projects_Controls_FormulaireExceptional_Area Area = new Modules_Projects_Controls_FormulaireExceptional_Area();
                Area = (Modules_Projects_Controls_FormulaireExceptional_Area)RDM.DockableObjects[i - 1].FindControl("Area" + i.ToString());
                // Clearing before BinData means slots with no header entry stay blank instead of
                // keeping the previous form's questions.
                Area.Clear();

                ((Anthem.Label)GetZone(i.ToString()).FindControl("LblArea" + i.ToString())).Text = "";
                ((Anthem.Label)GetZone(i.ToString()).FindControl("LblArea" + i.ToString())).UpdateAfterCallBack = true;
            }
        }

        /// <summary>
        /// Entry i of the session header goes to the slot named by its AreaRank, not to slot i. For
        /// example, three entries ranked 2, 5 and 1 fill Area2, Area5 and Area1 and leave the other
        /// five cleared. With ten entries and eight dockable objects, only entries 0 to 7 are
        /// bound. A rank other than "1" to "7" lands in slot 8 through GetObject and GetZone.
        /// </summary>
        private void BinData()
        {
            for (int i = 0; i < ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).Count && i < RDM.DockableObjects.Count; i++)
            {
                Modules_Projects_Controls_FormulaireExceptional_Area Area = new Modules_Projects_Controls_FormulaireExceptional_Area();
                // The slot comes from AreaRank.ToString(), so rank 3 looks up "Area3" inside
                // RadDockableObject3. A slot lacking that control leaves Area null, and the calls
                // below throw.
                Area = (Modules_Projects_Controls_FormulaireExceptional_Area)GetObject(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaRank.ToString()).FindControl("Area" + ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaRank.ToString());

                ((Anthem.Label)GetZone(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaRank.ToString()).FindControl("LblArea" + ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaRank.ToString())).Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaLabel;
                ((Anthem.Label)GetZone(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaRank.ToString()).FindControl("LblArea" + ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaRank.ToString())).UpdateAfterCallBack = true;
 
                // SetQuestionList then builds the area's questions from this entry.
                // FillFormDataHeader later calls GetQuestionList on the same area, before the
                // session header is saved.
                Area.AreaData = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i];

                Area.SetQuestionList();

                // The area's search command runs FillFormDataHeader each time an area raises it.
                // The subscription is made on each bind because handlers do not persist across
                // requests.
                Area.ExtendMulticriteriaSearchCommand += new CommandEventHandler(ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand);
            }
        }

        /// <summary>
        /// Maps a rank string to a dockable object. "1" to "7" return the matching field, and
        /// anything else returns RadDockableObject8, including "8", "", "0" or "12". Out-of-range
        /// ranks therefore share the last slot.
        /// </summary>
        public Telerik.WebControls.RadDockableObject GetObject(string id)
        {
            if (id == "1")
            {
                return RadDockableObject1;
            }
            else if (id == "2")
            {
                return RadDockableObject2;
            }
            else if (id == "3")
            {
                return RadDockableObject3;
            }
            else if (id == "4")
            {
                return RadDockableObject4;
            }
            else if (id == "5")
            {
                return RadDockableObject5;
            }
            else if (id == "6")
            {
                return RadDockableObject6;
            }
            else if (id == "7")
            {
                return RadDockableObject7;
            }
            else
            {
                return RadDockableObject8;
            }
        }

        /// <summary>
        /// Inverse of GetObject by reference comparison. Objects 1 to 7 give "1" to "7", and any
        /// other value gives "8", including null or RadDockableObject8.
        /// </summary>
        public string GetIdObject(Telerik.WebControls.RadDockableObject wpz)
        {
            if (wpz == RadDockableObject1)
            {
                return "1";
            }
            else if (wpz == RadDockableObject2)
            {
                return "2";
            }
            else if (wpz == RadDockableObject3)
            {
                return "3";
            }
            else if (wpz == RadDockableObject4)
            {
                return "4";
            }
            else if (wpz == RadDockableObject5)
            {
                return "5";
            }
            else if (wpz == RadDockableObject6)
            {
                return "6";
            }
            else if (wpz == RadDockableObject7)
            {
                return "7";
            }
            else
            {
                return "8";
            }
        }

        /// <summary>
        /// Same mapping as GetObject, applied to the docking zones that hold each area's title
        /// label and collapse image. Any id other than "1" to "7" returns RadDockingZone8.
        /// </summary>
        public Telerik.WebControls.RadDockingZone GetZone(string id)
        {
            if (id == "1")
            {
                return RadDockingZone1;
            }
            else if (id == "2")
            {
                return RadDockingZone2;
            }
            else if (id == "3")
            {
                return RadDockingZone3;
            }
            else if (id == "4")
            {
                return RadDockingZone4;
            }
            else if (id == "5")
            {
                return RadDockingZone5;
            }
            else if (id == "6")
            {
                return RadDockingZone6;
            }
            else if (id == "7")
            {
                return RadDockingZone7;
            }
            else
            {
                return RadDockingZone8;
            }
        }

        /// <summary>
        /// Inverse of GetZone by reference. Anything that is not zone 1 to 7, including null,
        /// returns "8".
        /// </summary>
        public string GetIdZone(Telerik.WebControls.RadDockingZone wpz)
        {
            if (wpz == RadDockingZone1)
            {
                return "1";
            }
            else if (wpz == RadDockingZone2)
            {
                return "2";
            }
            else if (wpz == RadDockingZone3)
            {
                return "3";
            }
            else if (wpz == RadDockingZone4)
            {
                return "4";
            }
            else if (wpz == RadDockingZone5)
            {
                return "5";
            }
            else if (wpz == RadDockingZone6)
            {
                return "6";
            }
            else if (wpz == RadDockingZone7)
            {
                return "7";
            }
            else
            {
                return "8";
            }
        }

        /// <summary>
        /// Called by Page_Load on every request, so the theme coloring of DrpType items is
        /// reapplied each time.
        /// </summary>
        private void SetItemsColors()
        {
            //Drp Lists
            Objects.Commun.Commun.SetItemColor(DrpType, Profile.Theme);
        }

        /// <summary>
        /// Sets editability and colors from the session header. Four branches, tested in order on
        /// project status and header type, decide which buttons show, whether the date and visit
        /// type can change, and the panel colors. A final check locks editing for users not tied to
        /// the form. The controls are flagged for Anthem at the end, so the method works on full
        /// loads and callbacks alike. If no branch matches, the controls keep their previous state.
        /// </summary>
        private void SetColorToPanel()
        {
            string CouleurHeader = "";
            // Theme accent color used by the editable branches. An unknown or empty theme falls
            // back to the BLUE value.
            switch (Profile.Theme)
            {
                case "BLUE":
                    CouleurHeader = "#38ABE8";
                    break;
                case "GREEN":
                    CouleurHeader = "#b8d7b1";
                    break;
                case "CREME":
                    CouleurHeader = "#D6A34D";
                    break;
                default:
                    {
                        CouleurHeader = "#38ABE8";
                        break;
                    }
            }

            // The current user's InterveningKey is compared with the header's source keys in the
            // lock check at the end.
            Objects.Users.User CurrentUser = new Objects.Users.User();
            CurrentUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);

            string DoctorRoleLabel = "";
            DoctorRoleLabel = BLL.CommunManager.ReferencesGetLabel("KeyCode", "00", "FOLLOWUPSTATUS", Profile.Culture);
            // Controls quota visibility in the Exceptional and Opened branches. It stays true
            // unless the project's ProportioningTypeCode is "3". For example, code "1" shows the
            // quota button and label, while code "3" hides them.
            bool Disbale = true;

            Objects.Projects.Project ProtocolInfos = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            Objects.Projects.ActionBelvonia ActionInfos = BLL.ProjectManager.ActionGet("ActionCode", ProjectCode, ActionCode, Profile.Culture);

            if (ProtocolInfos.ProportioningTypeCode == "3")
            {
                Disbale = false;
            }

            // First branch, taken when the project is Opened and the header type is Exceptional.
            // The date can be shifted and the visit type changed, validate and edit stay hidden,
            // and the theme color and background image are used.
            if (((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Opened &&
                ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Exceptional)
            {
                ImgBtnSave.Visible = true;
                ImgBtnValidate.Visible = false;
                DTPShiftingDate.Enabled = true;
                ImgBtnQuotasPatient.Visible = Disbale;
                LblQuotasPatient.Visible = Disbale;
                ImgBtnEdit.Visible = false;
                ImgProject.Enabled = false;
                DrpType.Enabled = true;
                // The header's status label is shown in the theme color, and DrpQcm's selected
                // item gets an inline color style.
                LblDataFormStatus.Text = LblDataFormStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).StatusLabel;
                LblDataFormStatus.ForeColor = System.Drawing.Color.FromName(CouleurHeader);

                if (DrpQcm.SelectedItem != null)
                    DrpQcm.Items[DrpQcm.SelectedIndex].Attributes.Add("style", "color:'" + "#38ABE8" + "' ");
                // The header's visit type is selected only when it exists in the list, because
                // assigning an unknown value to SelectedValue throws.
                if (DrpType.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).VisiteTypeCode) != null)
                    DrpType.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).VisiteTypeCode;

                // Panel 1 gets the color and the other seven copy it, so changing this first
                // assignment recolors all eight panels.
                PnlRadDockingZone1.BackColor = System.Drawing.Color.FromName(CouleurHeader);
                PnlRadDockingZone2.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone3.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone4.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone5.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone6.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone7.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone8.BackColor = PnlRadDockingZone1.BackColor;

                // Borders follow the same pattern: dockable object 1 takes the theme color and
                // objects 2 to 8 copy it.
                RadDockableObject1.BorderColor = System.Drawing.Color.FromName(CouleurHeader);
                RadDockableObject2.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject3.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject4.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject5.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject6.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject7.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject8.BorderColor = RadDockableObject1.BorderColor;

                // Builds
                // "/SitePath/App_Themes/Theme_Culture/Images/ImgCommun/img_backgroundpanel.gif".
                // For example, site path "site", theme "BLUE" and culture "fr-FR" give
                // "/site/App_Themes/BLUE_fr-FR/Images/ImgCommun/img_backgroundpanel.gif".
                // Session["SitePath"] must be set, or ToString throws.
                PnlDetail.BackImageUrl = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                   Profile.Culture + "/Images/ImgCommun/img_backgroundpanel.gif";
                PnlMenuPrincipale.BackImageUrl = PnlDetail.BackImageUrl;
            }
            else if (((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Temporarily ||
                ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Edited)
            {
                // Second branch, taken when the project is Temporarily or the header type is
                // Edited. The date is frozen and the edit button shows. Orange tones replace the
                // theme, and background images are removed so the flat color shows.
                ImgBtnSave.Visible = true;
                ImgBtnValidate.Visible = false;
                ImgProject.Enabled = false;
                ImgBtnQuotasPatient.Visible = true;
                DTPShiftingDate.Enabled = false;
                DrpType.Enabled = true;
                ImgBtnEdit.Visible = true;

                // A Temporarily project also hides save and the quota controls, which leaves the
                // visit type and the edit button as the controls that stay active.
                if (((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Temporarily)
                {
                    ImgBtnQuotasPatient.Visible = false;
                    LblQuotasPatient.Visible = false;
                    ImgBtnSave.Visible = false;
                }
                LblDataFormStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).StatusLabel;
                // Edited and Temporarily forms use a fixed orange for the status text and the list
                // item, whatever the theme.
                LblDataFormStatus.ForeColor = System.Drawing.Color.FromName("#ffb100");

                if (DrpQcm.SelectedItem != null)
                    DrpQcm.Items[DrpQcm.SelectedIndex].Attributes.Add("style", "color:'" + "#ffb100" + "' ");
                if (DrpType.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).VisiteTypeCode) != null)
                    DrpType.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).VisiteTypeCode;

                PnlRadDockingZone1.BackColor = System.Drawing.Color.FromName("#faa057");
                PnlRadDockingZone2.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone3.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone4.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone5.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone6.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone7.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone8.BackColor = PnlRadDockingZone1.BackColor;
                // Clearing the image keeps one set by the first branch on an earlier request from
                // covering the flat color set next.
                PnlDetail.BackImageUrl = "";
                PnlMenuPrincipale.BackImageUrl = "";
                PnlDetail.BackColor = PnlRadDockingZone1.BackColor;
                PnlMenuPrincipale.BackColor = PnlRadDockingZone1.BackColor;
            }
            else if (((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Temporarily ||
                ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Opened)
            {
                // Reached when the header type is Opened, because a Temporarily project is already
                // handled by the branch above. The form is editable as in the first branch,
                // including the Disbale rule for quotas, but uses green tones.
                LblDataFormStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).StatusLabel;
                LblDataFormStatus.ForeColor = System.Drawing.Color.FromName(CouleurHeader);

                if (DrpQcm.SelectedItem != null)
                    DrpQcm.Items[DrpQcm.SelectedIndex].Attributes.Add("style", "color:'" + "#218b22" + "' ");

                ImgBtnSave.Visible = true;
                ImgBtnValidate.Visible = false;
                ImgProject.Enabled = false;
                DrpType.Enabled = true;
                ImgBtnQuotasPatient.Visible = Disbale;
                LblQuotasPatient.Visible = Disbale;
                DTPShiftingDate.Enabled = true;
                ImgBtnEdit.Visible = false;

                PnlRadDockingZone1.BackColor = System.Drawing.Color.FromName("#afd77c");
                PnlRadDockingZone2.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone3.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone4.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone5.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone6.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone7.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone8.BackColor = PnlRadDockingZone1.BackColor;
                PnlDetail.BackImageUrl = "";
                PnlMenuPrincipale.BackImageUrl = "";
                PnlDetail.BackColor = PnlRadDockingZone1.BackColor;
                PnlMenuPrincipale.BackColor = PnlRadDockingZone1.BackColor;
            }
            else if (((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Temporary)
            {
                // Last branch, for header type Temporary. Save, validate, quota, edit, date and
                // visit type are turned off, and the panels take the same orange as the Edited
                // case.
                ImgBtnSave.Visible = false;
                ImgBtnValidate.Visible = false;
                ImgProject.Enabled = false;
                ImgBtnQuotasPatient.Visible = false;
                LblQuotasPatient.Visible = false;
                DTPShiftingDate.Enabled = false;
                DrpType.Enabled = false;
                ImgBtnEdit.Visible = false;
                LblDataFormStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).StatusLabel;
                LblDataFormStatus.ForeColor = System.Drawing.Color.FromName("#ffb100");

                if (DrpQcm.SelectedItem != null)
                    DrpQcm.Items[DrpQcm.SelectedIndex].Attributes.Add("style", "color:'" + "#ffb100" + "' ");
                if (DrpType.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).VisiteTypeCode) != null)
                    DrpType.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).VisiteTypeCode;

                PnlRadDockingZone1.BackColor = System.Drawing.Color.FromName("#faa057");
                PnlRadDockingZone2.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone3.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone4.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone5.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone6.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone7.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone8.BackColor = PnlRadDockingZone1.BackColor;
                PnlDetail.BackImageUrl = "";
                PnlMenuPrincipale.BackImageUrl = "";
                PnlDetail.BackColor = PnlRadDockingZone1.BackColor;
                PnlMenuPrincipale.BackColor = PnlRadDockingZone1.BackColor;
            }

            // Locks editing when four things hold together: the user's InterveningKey matches
            // neither the header's InitialSourceKey nor its SourceKey, the session SourceKey also
            // differs from both, and the header StatusCode is "00". For example, user key "A",
            // header keys "B" and "C", session key "D" and status "00" lock the form. If the
            // session key were "B", the form would stay as the branch above left it.
            if (CurrentUser.InterveningKey != ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).InitialSourceKey
                         && CurrentUser.InterveningKey != ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).SourceKey
                         && ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).SourceKey != SourceKey
                         && ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).InitialSourceKey != SourceKey
                         && ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).StatusCode == "00")
            {
                // Turns off save, validate, project image, date and visit type. Edit and quota
                // visibility stay as set above.
                ImgBtnSave.Visible = false;
                ImgBtnValidate.Visible = false;
                ImgProject.Enabled = false;
                DTPShiftingDate.Enabled = false;
                DrpType.Enabled = false;
            }

            // Anthem sends a control back to the browser after a callback only when
            // UpdateAfterCallBack is true. Any control this method changes should be flagged here,
            // or callbacks will keep its old look.
            ImgBtnQuotasPatient.UpdateAfterCallBack = true;
            LblQuotasPatient.UpdateAfterCallBack = true;
            ImgProject.UpdateAfterCallBack = true;
            PnlDetail.UpdateAfterCallBack = true;
            PnlMenuPrincipale.UpdateAfterCallBack = true;
            DrpType.UpdateAfterCallBack = true;
            DrpQcm.UpdateAfterCallBack = true;
            ImgBtnSave.UpdateAfterCallBack = true;
            ImgBtnValidate.UpdateAfterCallBack = true;
            LblDataFormStatus.UpdateAfterCallBack = true;
            PnlRadDockingZone1.UpdateAfterCallBack = true;
            PnlRadDockingZone2.UpdateAfterCallBack = true;
            PnlRadDockingZone3.UpdateAfterCallBack = true;
            PnlRadDockingZone4.UpdateAfterCallBack = true;
            PnlRadDockingZone5.UpdateAfterCallBack = true;
            PnlRadDockingZone6.UpdateAfterCallBack = true;
            PnlRadDockingZone7.UpdateAfterCallBack = true;
            PnlRadDockingZone8.UpdateAfterCallBack = true;
            DrpType.UpdateAfterCallBack = true;
            ImgBtnEdit.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Rebuilds the form list from BLL.ProjectManager.FollowUpList in "DistinctForm" mode for
        /// the current project and patient with status "00". The three date arguments are the
        /// current time, and the remaining arguments are empty strings or zero.
        /// </summary>
        private void FillDrpQcm()
        {
            DataSet Ds = new DataSet();
            Ds = BLL.ProjectManager.FollowUpList("DistinctForm", 0f, ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", PatientCode, "", "", "", DateTime.Now, DateTime.Now, DateTime.Now, "00", "", "", "", "", "", "", "", "", 0, "", "");
            // Cleared first so repeated fills do not duplicate items.
            DrpQcm.Items.Clear();
            // A result with no tables leaves the list empty, and SelectedValue is then "".
            if (Ds.Tables.Count > 0)
            {
                foreach (DataRow Row in Ds.Tables[0].Rows)
                {
                    DrpQcm.Items.Add(new ListItem(Row["FollowupLabel"].ToString(), Row["FormCode"].ToString()));
                }
            }

            // Restores the form kept in the session when it is still listed. Otherwise the
            // drop-down's default selection, the first item, stands.
            if (DrpQcm.Items.FindByValue(FormCode) != null)
                DrpQcm.SelectedValue = FormCode;
              
            // Flags the list for Anthem so a callback that refills it also redraws it.
            DrpQcm.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Rebuilds the visit-type list from the "VISITETYPE" referential and sorts it. The extra
        /// item from AddItemToDrp with "M" is added after the sort. The session's VisiteTypeCode is
        /// then reselected if it is present.
        /// </summary>
        private void FillDrpType()
        {
            Objects.Commun.Commun.FillDrpReferenciel("VISITETYPE", DrpType);

            Objects.Commun.Commun.SortDrp(DrpType, true);

            Objects.Commun.Commun.AddItemToDrp(DrpType, "M");

            if (DrpType.Items.FindByValue(VisiteTypeCode) != null)
                DrpType.SelectedValue = VisiteTypeCode;

            DrpType.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Copies display fields from the session header into the header labels and sets the date
        /// picker. The session header must exist, since a null entry makes the first property
        /// access throw.
        /// </summary>
        private void FillHeader()
        {
            ImgProject.ImageUrl = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).ProjectImageUrl;
            LblDataStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).ProjectStatus;
            LblDataFixedProject.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).ProjectType;
            LblDataHospitalDate.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientHospitalizationDateLabel;
            LblDataAdesionDate.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientInscriptionDateLabel;
            ChkConsentement.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientSignFlagLabel;

            // A trailing space separates the code label from the full-name label next to it.
            LblDataFixedPatientCode.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientCode + " ";
            LblDataFixedPatientFullName.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientName;

            // The planned date is shown as a short date in the current culture. The picker gets
            // FormDate instead, the possibly shifted date, which ShiftingDate updates after a
            // move.
            LblDataDatePrevu.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).InitialFormDate.ToShortDateString();
            DTPShiftingDate.DateValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDate;
            LblDataDoctor.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientDoctorName;
            LblDataEducator.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientEducatorName;
            LblDataCoordinateur.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientCoordinatorName;
            LblDataMedicalStruct.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientStructName;
            LblDataArea.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).PatientSectorName;

          // Flags each filled label for Anthem, so a callback that reloads the header also redraws
          // them.
          LblDataDatePrevu.UpdateAfterCallBack = true;
            LblDataFormStatus.UpdateAfterCallBack = true;
            ImgProject.UpdateAfterCallBack = true;
            LblDataStatus.UpdateAfterCallBack = true;
            LblDataFixedProject.UpdateAfterCallBack = true;
            LblDataHospitalDate.UpdateAfterCallBack = true;
            LblDataAdesionDate.UpdateAfterCallBack = true;            
            ChkConsentement.UpdateAfterCallBack = true;
            LblDataFixedPatientCode.UpdateAfterCallBack = true;
            LblDataFixedPatientFullName.UpdateAfterCallBack = true;
            LblDataDoctor.UpdateAfterCallBack = true;
            LblDataEducator.UpdateAfterCallBack = true;
            LblDataCoordinateur.UpdateAfterCallBack = true;
            LblDataMedicalStruct.UpdateAfterCallBack = true;
            LblDataArea.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Sets captions and tooltips from the Commun and Projects resource classes, so their text
        /// follows the UI culture. Labels get a " : " suffix.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnCollapse.ToolTip = Resources.Commun.ImgBtnCollapse;
            ImgBtnExpand.ToolTip = Resources.Commun.ImgBtnShow;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnCancel;

            LblPatient.Text = Resources.Projects.LblPatient +  " : ";
            LblDatePrevu.Text = Resources.Projects.LblDatePrevu + " : ";
            LblDateReel.Text = Resources.Projects.LblDateReel + " : ";
            LblHospitalDate.Text = Resources.Projects.LblHospitalDate + " : ";
            LblEducator.Text = Resources.Projects.LblEducator + " : ";
            LblConsentement.Text = Resources.Projects.LblConsentement + " : ";
            LblDoctor.Text = Resources.Projects.LblDoctor + " : ";
            LblAdesionDate.Text = Resources.Projects.LblAdesionDate + " : ";
            LblCoordinateur.Text = Resources.Projects.LblCoordinateur + " : ";
            LblMedicalStruct.Text = Resources.Projects.LblMedicalStruct + " : ";
            LblArea.Text = Resources.Projects.LblArea + " : ";
            LblType.Text = Resources.Commun.LblType + " : ";

            LblType.Text = Resources.Projects.LblContact + " :";

            LblFixedProject.Text = Resources.Projects.LblProjet + " : ";
            LblConsentement.Text = Resources.Projects.LblSignFlag + " : ";
            LblStatus.Text = Resources.Projects.LblStatusProject + " : ";
            LblFormStatus.Text = Resources.Projects.LblStatusVisite + " : ";
            LblQcm.Text = Resources.Projects.LblVisite + " :";

            ImgBtnFiche.ToolTip = Resources.Commun.MnuFichePatient;
            ImgBtnFirstForm.ToolTip = Resources.Commun.ImgBtnFirstForm;
            ImgBtnCurrentForm.ToolTip = Resources.Commun.ImgBtnCurrentForm;
            ImgBtnCollapseAll.ToolTip = Resources.Commun.ImgBtnCollapse;
            ImgBtnExpandAll.ToolTip = Resources.Commun.ImgBtnShow;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnValidate;
            ImgProject.ToolTip = Resources.Commun.ImgBtnValidate;
            ImgBtnQuotasPatient.ToolTip = Resources.Projects.MnuQuotasOutOfVisite;
            LblQuotasPatient.Text = Resources.Projects.MnuQuotasOutOfVisite + " : ";
        }

        /// <summary>
        /// Wires client-side expand and collapse. Each zone's image calls ExpandDockableObject with
        /// its dockable's ClientID and the theme's expand and collapse icon paths. The expand-all
        /// and collapse-all images run one ExpandDockableObjectWithFlag call per area. ClientIDs
        /// are used because the browser sees only rendered ids. Icon paths start with
        /// "/SitePath/App_Themes/Theme_Culture/Images/ImgCommun/", so Session["SitePath"] must be
        /// set.
        /// </summary>
        private void AddSabierToControls()
        {
            //Ajout des sabiers
            ((Image)RadDockingZone1.FindControl("ImgCollapseExpand1")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject1.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            ((Image)RadDockingZone2.FindControl("ImgCollapseExpand2")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject2.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            ((Image)RadDockingZone3.FindControl("ImgCollapseExpand3")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject3.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            ((Image)RadDockingZone4.FindControl("ImgCollapseExpand4")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject4.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            ((Image)RadDockingZone5.FindControl("ImgCollapseExpand5")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject5.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            ((Image)RadDockingZone6.FindControl("ImgCollapseExpand6")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject6.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            ((Image)RadDockingZone7.FindControl("ImgCollapseExpand7")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject7.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            ((Image)RadDockingZone8.FindControl("ImgCollapseExpand8")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject8.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            string Scriptexpand;
            // Eight calls joined into one string. Each passes the dockable's ClientID, both icon
            // paths, the ClientID of its collapse image and true to force the expanded state.
            Scriptexpand = "ExpandDockableObjectWithFlag('" + RadDockableObject1.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone1.FindControl("ImgCollapseExpand1")).ClientID + "',true);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject2.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone2.FindControl("ImgCollapseExpand2")).ClientID + "',true);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject3.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone3.FindControl("ImgCollapseExpand3")).ClientID + "',true);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject4.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone4.FindControl("ImgCollapseExpand4")).ClientID + "',true);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject5.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone5.FindControl("ImgCollapseExpand5")).ClientID + "',true);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject6.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone6.FindControl("ImgCollapseExpand6")).ClientID + "',true);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject7.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone7.FindControl("ImgCollapseExpand7")).ClientID + "',true);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject8.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone8.FindControl("ImgCollapseExpand8")).ClientID + "',true);";

            string Scriptcollapse;
            // The same eight calls as Scriptexpand with the flag false, which collapses every
            // area.
            Scriptcollapse = "ExpandDockableObjectWithFlag('" + RadDockableObject1.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone1.FindControl("ImgCollapseExpand1")).ClientID + "',false);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject2.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone2.FindControl("ImgCollapseExpand2")).ClientID + "',false);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject3.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone3.FindControl("ImgCollapseExpand3")).ClientID + "',false);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject4.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone4.FindControl("ImgCollapseExpand4")).ClientID + "',false);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject5.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone5.FindControl("ImgCollapseExpand5")).ClientID + "',false);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject6.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone6.FindControl("ImgCollapseExpand6")).ClientID + "',false);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject7.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone7.FindControl("ImgCollapseExpand7")).ClientID + "',false);"
                           + "ExpandDockableObjectWithFlag('" + RadDockableObject8.ClientID + "','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" +
                                          Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone8.FindControl("ImgCollapseExpand8")).ClientID + "',false);";


            // Attributes.Add with an existing key replaces the old value, so running this on every
            // request does not stack handlers.
            ImgBtnExpandAll.Attributes.Add("onClick", Scriptexpand);
            ImgBtnCollapseAll.Attributes.Add("onClick", Scriptcollapse);

            //Ajout d'effet de survol aux boutons de navigation
            Objects.Commun.Commun.AddSurvol(ImgBtnFiche);
            Objects.Commun.Commun.AddSurvol(ImgBtnFirstForm);
            Objects.Commun.Commun.AddSurvol(ImgBtnCurrentForm);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnValidate);
            Objects.Commun.Commun.AddSurvol(ImgBtnQuotasPatient);
        }

        /// <summary>
        /// Sets hover image swapping on a LoginStatus, derived from its logout image name. For
        /// example, "/x/Images/logout.gif" gives "/logout.gif" and "/logout_survol.gif". Mouseover
        /// then shows "/SitePath/Images/logout_survol.gif", and mouseout restores
        /// "/SitePath/Images/logout.gif". A URL without "/" makes LastIndexOf return -1 and
        /// Substring throw, and a name without "." throws in Remove.
        /// </summary>
        private void AddSurvolToLoginStatus(LoginStatus lngStatus)
        {
            string Image;
            string OriginalImage;
            Image = lngStatus.LogoutImageUrl.Substring(lngStatus.LogoutImageUrl.LastIndexOf("/"));
            OriginalImage = lngStatus.LogoutImageUrl.Substring(lngStatus.LogoutImageUrl.LastIndexOf("/"));
            Image = Image.Remove(Image.LastIndexOf(".")) + "_survol" + Image.Substring(Image.LastIndexOf("."));

            //Mouse Event
            lngStatus.Attributes.Add("onmouseover", "this.src='/" + Session["SitePath"].ToString() + "/Images" + Image + "';");
            lngStatus.Attributes.Add("onmouseout", "this.src='/" + Session["SitePath"].ToString() + "/Images" + OriginalImage + "';");
        }

        #endregion

        #region EvenementControles
        /// <summary>
        /// Closes the window through a script that Anthem evaluates in the browser after the
        /// callback.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }
            
        /// <summary>
        /// Saves only when the visit type is not "NEW" and the project, selected form, patient,
        /// action, source and destination codes are all non-empty. Otherwise the click does nothing
        /// and shows no message.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (DrpType.SelectedValue != "NEW" && !string.IsNullOrEmpty(ProjectCode) && !string.IsNullOrEmpty(DrpQcm.SelectedValue) && !string.IsNullOrEmpty(PatientCode) 
                     && !string.IsNullOrEmpty(ActionCode) && !string.IsNullOrEmpty(SourceKey) && !string.IsNullOrEmpty(DestinationKey))
            {
                FormDataSave();
            }
          }

        /// <summary>
        /// Runs GetQuestionList on the areas, sets the chosen visit type and saves the header with
        /// its own current type, so saving does not change Exceptional or Edited status. It then
        /// refreshes colors, removes retained associated treatments and reloads the page in the
        /// browser.
        /// </summary>
        private void FormDataSave()
        {
            // Follow-up of the selected form with status "00". Its FollowupDate picks the doctor
            // responsibility, which here only feeds the warning below.
            Objects.Projects.FollowUp OFollowUp = BLL.ProjectManager.FollowUpGet("FormCode", this.ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture);

            Objects.Projects.PatientResponsibilitie DoctorResponsibility = new Objects.Projects.PatientResponsibilitie();
            DoctorResponsibility = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", this.ProjectCode, this.PatientCode, OFollowUp.FollowupDate, Profile.Culture);

            // Must come before the save below, so the areas' GetQuestionList runs before
            // FormDataHeaderSave; keep this order when changing the save.
            FillFormDataHeader();

            ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).VisiteTypeCode = DrpType.SelectedValue;
            ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDataHeaderSave(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDataHeaderType);

            SetColorToPanel();
            // Retained associated treatments are deleted from the header after the save.
            UpdateTreatmentAssociated();
            // Stored before the reload so FillDrpQcm reselects this form afterwards.
            FormCode = DrpQcm.SelectedValue;
            // The reload starts a fresh non-postback Page_Load, which rebuilds the page from the
            // session values set here.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.location=window.location;"));

            // A missing responsibility for the follow-up date only raises a warning after the save
            // has already happened. "#1" gets the form label and "#2" the follow-up date label.
            if (string.IsNullOrEmpty(DoctorResponsibility.ResponsibilitieKey))
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.LblInvalidCareForFupDate.Replace("#1", DrpQcm.SelectedItem.Text).Replace("#2", OFollowUp.FollowupDateLabel));
            }
        }

        /// <summary>
        /// Counterpart of BinData. It walks the same header entries and slots and calls
        /// GetQuestionList on each bound area. Save, validate, the quota and visit-type popups and
        /// area commands run it before acting on the session header. The RDM check makes it a no-op
        /// when the docking manager is absent.
        /// </summary>
        public void FillFormDataHeader()
        {
            if (RDM != null)
            {
                
                // Same bound as BinData, the smaller of the header count and the dockable count,
                // so exactly the bound areas are visited.
                for (int i = 0; i < ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).Count && i < RDM.DockableObjects.Count; i++)
                {
                    Modules_Projects_Controls_FormulaireExceptional_Area Area = new Modules_Projects_Controls_FormulaireExceptional_Area();
                    Area = (Modules_Projects_Controls_FormulaireExceptional_Area)GetObject(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaRank.ToString()).FindControl("Area" + ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"])[i].AreaRank.ToString());
                    Area.GetQuestionList();
                }
            }
        }

        /// <summary>
        /// Hides the patient detail header and sets the height of the element "div1" to '602';
        /// ImgBtnExpand_Click reverses this with '533'. The buttons swap visibility, and colors are
        /// reapplied for the callback.
        /// </summary>
        protected void ImgBtnCollapse_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            PnlMobileHeader.Visible = false;
            Anthem.Manager.AddScriptForClientSideEval(string.Format("document.getElementById('div1').style.height = '602';" ));
            PnlMobileHeader.UpdateAfterCallBack = true;
            ImgBtnCollapse.Visible = false;
            ImgBtnExpand.Visible = true;
            ImgBtnExpand.UpdateAfterCallBack = true;
            ImgBtnCollapse.UpdateAfterCallBack = true;
            SetColorToPanel();
        }

        protected void ImgBtnExpand_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            PnlMobileHeader.Visible = true;
            Anthem.Manager.AddScriptForClientSideEval(string.Format("document.getElementById('div1').style.height = '533';"));
            PnlMobileHeader.UpdateAfterCallBack = true;
            ImgBtnCollapse.Visible = true;
            ImgBtnExpand.Visible = false;
            ImgBtnExpand.UpdateAfterCallBack = true;
            ImgBtnCollapse.UpdateAfterCallBack = true;
            SetColorToPanel();
        }

        /// <summary>
        /// Sets IsFirstLoad to false before the guard, so even a rejected click makes a later plain
        /// load refresh the opener. The guard is the same as for saving. The confirmation text gets
        /// the selected form label in "#1", and FormDataValidate is the delegate handed to
        /// BLL.MessageManager.Confirm.
        /// </summary>
        protected void ImgBtnValidate_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Session["IsFirstLoad"] = false;
            if (DrpType.SelectedValue != "NEW" && !string.IsNullOrEmpty(ProjectCode) && !string.IsNullOrEmpty(DrpQcm.SelectedValue) && !string.IsNullOrEmpty(PatientCode) && !string.IsNullOrEmpty(ActionCode) && !string.IsNullOrEmpty(SourceKey) && !string.IsNullOrEmpty(DestinationKey))
            {
                BLL.Delegate DGValidateFormData = new BLL.Delegate(FormDataValidate);
                BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmFormDataValidate.Replace("#1", DrpQcm.SelectedItem.Text), DGValidateFormData);
            }
        }

        /// <summary>
        /// Validates the selected form only if its follow-up is still at status "00", and otherwise
        /// reports who last handled it and when. Validation saves the header as Edited and clears
        /// the follow-up's EchantillonFlagCode. It then recalculates quotas for the responsible
        /// doctor, reassigns the follow-up to the current user, removes retained treatments and
        /// reloads the header, labels and areas.
        /// </summary>
        private void FormDataValidate()
        {
            // The follow-up status is read fresh from the database when the confirmation runs, not
            // taken from page state.
            Objects.Projects.FollowUp OFollowUp = BLL.ProjectManager.FollowUpGet("FormCode", this.ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture);

            if (OFollowUp.FollowupStatusCode == "00")
            {
                // Runs GetQuestionList on the areas before the Edited save below, as FormDataSave
                // does.
                FillFormDataHeader();

                ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).VisiteTypeCode = DrpType.SelectedValue;
                ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDataHeaderSave(Objects.Projects.FormDataHeader.EnumDataHeaderType.Edited);

                // The flag is reset to "0" and written back in "Update" mode before the quotas are
                // calculated.
                OFollowUp.EchantillonFlagCode = "0";
                BLL.ProjectManager.FollowUpUpdate("Update", OFollowUp);

                Objects.Projects.PatientResponsibilitie DoctorResponsibility = new Objects.Projects.PatientResponsibilitie();
                // Responsibility covering the follow-up date. Its DoctorKey, as returned, is
                // passed to CalculQuotas with code "01".
                DoctorResponsibility = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, PatientCode, OFollowUp.FollowupDate, Profile.Culture);

                ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).CalculQuotas("01", DoctorResponsibility.DoctorKey, Profile.Culture);

                // Looks the follow-up up through the FormCode property rather than the list,
                // stamps the current user as source and updates it in "SendTo" mode.
                UpdateFollowUpExecute();
                UpdateTreatmentAssociated();

                // Order matters here. InitializeSessionList replaces the session header when
                // IsFormLoaded is true, and only then do FillHeader and BinData read it, so the
                // screen shows the saved state.
                InitializeSessionList();

                FillHeader();

                BinData();

                DataBind();
            }
            else
            {
                // "#1" gets the form label, "#2" the follow-up's InitialSourceInformation and "#3"
                // its LastUpdate as a short date.
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgFupAlredyClosed.Replace("#1", DrpQcm.SelectedItem.Text).Replace("#2", OFollowUp.InitialSourceInformation).Replace("#3", OFollowUp.LastUpdate.ToShortDateString()));
            }
            // Runs on both outcomes so buttons and colors match the header now in the session.
            SetColorToPanel();
        }

        protected void ImgBtnFirstForm_OnClick(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            CurrentOrCurrentForm("V0");
        }

        protected void ImgBtnCurrentForm_OnClick(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            CurrentOrCurrentForm("FUP");
        }
        /// <summary>
        /// Moves the form list to the header's initial or current follow-up, then reloads the
        /// header, labels and areas for it. "FUP" picks CurrentFup. "V0" and any other mode fall to
        /// the default case and pick IinitialFup. If the target is not listed, the selection stays
        /// and the current form is reloaded.
        /// </summary>
        private void CurrentOrCurrentForm(string mode)
        {
            switch (mode)
            {
                default:
                    {
                        if (DrpQcm.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).IinitialFup) != null)
                            DrpQcm.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).IinitialFup;
                        break;
                    }
                case "FUP":
                    {
                        if (DrpQcm.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).CurrentFup) != null)
                            DrpQcm.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).CurrentFup;
                        break;
                    }
            }

            // FormCode is synced so later loads reselect the same form.
            FormCode = DrpQcm.SelectedValue;

            DrpQcm.UpdateAfterCallBack = true;
            InitializeSessionList();
            FillHeader();
            BinData();
            SetColorToPanel();
        }

        /// <summary>
        /// Runs FillFormDataHeader before the quota popup opens. The popup gets Mode=FollowUp plus
        /// the URL-encoded project, patient and selected form codes.
        /// </summary>
        protected void ImgBtnQuotasPatient_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            FillFormDataHeader();

            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/PatientRectifQuotas.aspx?Mode=FollowUp&ProjectCode=" 
                + HttpUtility.UrlEncode(ProjectCode) + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode) + "&FormCode=" + HttpUtility.UrlEncode(DrpQcm.SelectedValue) + "\",'PatientEdit','left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }

        /// <summary>
        /// Same confirmation as ImgBtnValidate_Click, except that a "NEW" visit type does not block
        /// it. Colors are reapplied whether or not the guard passes.
        /// </summary>
        protected void ImgProject_OnClick(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Session["IsFirstLoad"] = false;
            if (!string.IsNullOrEmpty(ProjectCode) && !string.IsNullOrEmpty(DrpQcm.SelectedValue) && !string.IsNullOrEmpty(PatientCode) 
                    && !string.IsNullOrEmpty(ActionCode) && !string.IsNullOrEmpty(SourceKey) && !string.IsNullOrEmpty(DestinationKey))
            {
                BLL.Delegate DGValidateFormData = new BLL.Delegate(FormDataValidate);
                BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmFormDataValidate.Replace("#1", DrpQcm.SelectedItem.Text), DGValidateFormData);
            }

            SetColorToPanel();
        }

        /// <summary>
        /// "NEW" opens the referential editor instead of choosing a type. Area input is collected,
        /// KeyWord is set to "VISITETYPE" for the popup, and IsFormLoaded is cleared so the next
        /// InitializeSessionList keeps the session header rather than re-reading it. Any other
        /// value is stored as VisiteTypeCode, where FillDrpType and later saves find it.
        /// </summary>
        protected void DrpType_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            switch (DrpType.SelectedValue)
            {
                case "NEW":
                    {
                        FillFormDataHeader();

                        KeyWord = "VISITETYPE";
                        Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferencielNew.aspx\",'AddReferenciel','left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');")); 
                        
                        Session["IsFormLoaded"] = false;
                        break;
                    }
                default:
                    {
                        VisiteTypeCode = DrpType.SelectedValue;                                                      
                        break;
                    }
            }
        }

        /// <summary>
        /// Switching forms stores the new FormCode and takes the ActionCode from that form's status
        /// "00" follow-up. It then reloads the header for the form, rebinds the areas, fills the
        /// labels and recolors.
        /// </summary>
        protected void DrpQcm_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            FormCode = DrpQcm.SelectedValue;

                ActionCode = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture).ActionCode;
                        
                InitializeSessionList();
                BinData();
                FillHeader();
            
            SetColorToPanel();
        }

        /// <summary>
        /// Thin wrapper over the session header's DeleteRetainedAssocietedTreatment, called after
        /// saving and after validating.
        /// </summary>
        private void UpdateTreatmentAssociated()
        {
            ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).DeleteRetainedAssocietedTreatment();
        }

        /// <summary>
        /// Reassigns the follow-up of the session FormCode to the current user. SourceKey and
        /// SourceInformation come from the user's intervening key and name, the creation and
        /// modification fields get the user name and the current time, and the record is updated in
        /// "SendTo" mode.
        /// </summary>
        private void UpdateFollowUpExecute()
        {
            Objects.Users.User CurrentUser = new Objects.Users.User();
            CurrentUser = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

            Objects.Projects.FollowUp Followup = new Objects.Projects.FollowUp();
            Followup = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, FormCode, PatientCode, "00", Profile.Culture);
            // Overwrites whatever source key and information the follow-up held before.
            Followup.SourceKey = CurrentUser.InterveningKey;
            Followup.SourceInformation = CurrentUser.InterveningName;

            Followup.CreatedBy = this.Page.User.Identity.Name;
            Followup.ModifiedBy = this.Page.User.Identity.Name;
            Followup.CreatedDate = DateTime.Now;
            Followup.ModifiedDate = DateTime.Now;
            Followup.LastUpdate = DateTime.Now;

            BLL.ProjectManager.FollowUpUpdate("SendTo", Followup);
        }

        /// <summary>
        /// Area command handler attached in BinData; it only runs FillFormDataHeader.
        /// </summary>
        protected void ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand(object sender, CommandEventArgs e)
        {
            FillFormDataHeader();
        }    

        /// <summary>
        /// First step of a date shift. It saves the selected form's FollowupCode in the session and
        /// reads the limit from parameter "05" as an integer. When RetardNumber is at least the
        /// limit minus one, it asks for confirmation and runs ShiftingDate as the confirm delegate;
        /// otherwise it shifts at once. For example, with a limit of 3, a RetardNumber of 2 asks
        /// and a RetardNumber of 1 does not.
        /// </summary>
        protected void DTPShiftingDate_OnSelectionChanged(object sender, CommandEventArgs e)
        {
            Objects.Projects.FollowUp ObjFollowUp = new Objects.Projects.FollowUp();
            ObjFollowUp = BLL.ProjectManager.FollowUpGet("FormCode", this.ProjectCode, DrpQcm.SelectedValue, this.PatientCode, "00", Profile.Culture);
            FollowupCode = ObjFollowUp.FollowupCode;

            int LimitRetardValue = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "05").Value);
            if (ObjFollowUp.RetardNumber >= LimitRetardValue - 1)
            {
                Session["IsFirstLoad"] = false;
                // The picked date is parked in "TmpFollowupDate" so ShiftingDate can restore it if
                // the confirmation runs on a later request.
                Session["TmpFollowupDate"] = DTPShiftingDate.DateValue;
                // The picker shows the unchanged follow-up date while the confirmation is pending.
                DTPShiftingDate.DateValue = ObjFollowUp.FollowupDate;
                BLL.Delegate DGDropThePatientDelegate = new BLL.Delegate(ShiftingDate);
                BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmShiftingFollowup, DGDropThePatientDelegate);
            }
            else
            {
                // Clearing the parked date stops ShiftingDate from applying a value left over from
                // an earlier unconfirmed shift.
                Session["TmpFollowupDate"] = null;
                ShiftingDate();
            }
        }

        /// <summary>
        /// Second step of a date shift, run directly or after confirmation. A new date is accepted
        /// only if it is a valid date, later than the follow-up's current date, earlier than the
        /// next visit and covered by a doctor responsibility; each failure alerts and stops. An
        /// accepted date is saved in "Shifting" mode, then status, events and batch treatment
        /// follow, and at the delay limit form data is deleted and the program end updated. Unless
        /// that limit path returns, the session header's FormDate takes the picker's value, which
        /// also happens when FollowupCode is empty.
        /// </summary>
        private void ShiftingDate()
        {
            // A parked date from a confirmed shift replaces the old date the picker showed during
            // the confirmation.
            if (Session["TmpFollowupDate"] != null)
            {
                DTPShiftingDate.DateValue = (DateTime)Session["TmpFollowupDate"];
                Session["TmpFollowupDate"] = null;
            }

            // The check runs on the picker text, which the later Convert.ToDateTime calls parse,
            // so those calls are reached only with valid date text.
            if (!Objects.Commun.Commun.IsDate(DTPShiftingDate.TextValue))
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPShiftingDate.TextValue.ToString()));
                return;
            }

            if (!string.IsNullOrEmpty(FollowupCode))
            {
                Objects.Projects.FollowUp ObjFollowUp = new Objects.Projects.FollowUp();
                // Looked up by FollowupCode alone; the form and patient arguments are empty.
                ObjFollowUp = BLL.ProjectManager.FollowUpGet("FollowupCode", this.ProjectCode, FollowupCode, "", "", Profile.Culture);

                // A result without a patient code ends the shift silently and leaves the session
                // FormDate unchanged.
                if (string.IsNullOrEmpty(ObjFollowUp.PatientCode))
                    return;

                // The new date must be strictly later. Picking the same day as the current
                // follow-up date resets the picker and alerts.
                if (Convert.ToDateTime(DTPShiftingDate.TextValue) <= ObjFollowUp.FollowupDate)
                {
                    DTPShiftingDate.DateValue = ObjFollowUp.FollowupDate;
                    BLL.MessageManager.Alert("MsgMustSelectValideShiftingDate");
                    return;
                }

                ObjFollowUp.QuestionCode = "";
                ObjFollowUp.ChoiceCode = "";
                ObjFollowUp.CreatedBy = this.Page.User.Identity.Name;
                ObjFollowUp.ModifiedBy = this.Page.User.Identity.Name;
                ObjFollowUp.CreatedDate = DateTime.Now;
                ObjFollowUp.ModifiedDate = DateTime.Now;
                ObjFollowUp.LastUpdate = DateTime.Now;

                DataTable Dt = new DataTable();
                // Next visit after the current one, requested with 1f as the second argument. If
                // one exists, its date must be strictly later than the new date. For example, with
                // a current visit on 1 March and the next on 1 April, 15 March is accepted and 1
                // April is rejected.
                Dt = BLL.ProjectManager.FollowUpList("NextVisiteAfterThis", 1f, ObjFollowUp.ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", ObjFollowUp.PatientCode,
                    "", "", "", ObjFollowUp.FollowupDate, ObjFollowUp.FollowupDate, ObjFollowUp.FollowupDate, "00", "", "", "", "", "", "", "", "", 0, "", "", Profile.Culture);
                if (Dt.Rows.Count != 0)
                {
                    if (Convert.ToDateTime(Dt.Rows[0]["FollowupDate"].ToString()) <= Convert.ToDateTime(DTPShiftingDate.TextValue))
                    {
                        BLL.MessageManager.Alert("MsgMustSelectValideShiftingDate");
                        return;
                    }
                }

                Objects.Projects.PatientResponsibilitie DoctorResponsibility = new Objects.Projects.PatientResponsibilitie();
                // The responsibility is looked up on the new date, so a date outside any care
                // period is refused even when it fits between the visits.
                DoctorResponsibility = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, PatientCode, Convert.ToDateTime(DTPShiftingDate.TextValue), Profile.Culture);
                if (string.IsNullOrEmpty(DoctorResponsibility.DoctorKey))
                {
                    BLL.MessageManager.AlertMsgPost(Resources.Messages.LblPatientHaventPrisenEnChargeInThisDate.Replace("#1", DTPShiftingDate.TextValue));
                    return;
                }

                // The old planned date is kept for the events inserted below, while ObjFollowUp
                // now carries the new date.
                DateTime dateprevu = ObjFollowUp.FollowupDate;
                ObjFollowUp.FollowupDate = Convert.ToDateTime(DTPShiftingDate.TextValue);
                BLL.ProjectManager.FollowUpUpdate("Shifting", ObjFollowUp);

                // Same limit test as DTPShiftingDate_OnSelectionChanged, read again from parameter
                // "05" and applied to the RetardNumber of the record reloaded here.
                int LimitRetardValue = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "05").Value);
                if (ObjFollowUp.RetardNumber >= LimitRetardValue - 1)
                {
                    // At the limit the follow-up gets status "02" and an event with code "1" dated
                    // at the old planned date. All form data for this form is then deleted.
                    ObjFollowUp.FollowupStatusCode = "02";
                    BLL.ProjectManager.FollowUpUpdate("Status", ObjFollowUp);
                    BLL.ProjectManager.EventsInsertAuto("PATIENT", ObjFollowUp.ProjectCode, "1", "", "", "5", ObjFollowUp.PatientCode, ObjFollowUp.ProjectCode + "|" + ObjFollowUp.PatientCode + "|" + ObjFollowUp.FormCode, "", this.Page.User.Identity.Name, dateprevu);
                    
                    Objects.Projects.FormDataHeader ODelForm = new Objects.Projects.FormDataHeader();
                    ODelForm.ProjectCode = ObjFollowUp.ProjectCode;
                    ODelForm.PatientCode = ObjFollowUp.PatientCode;
                    ODelForm.FormCode = ObjFollowUp.FormCode;

                    BLL.ProjectManager.FormDataHeadersDelete("AllFormdata", ODelForm);

                    Objects.Projects.Project Protocol = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                    // Batch treatment uses mode "05" when ProportioningTypeCode is "3" or "1" and
                    // mode "02" otherwise, with the doctor responsible on the new date.
                    if (Protocol.ProportioningTypeCode == "3" || Protocol.ProportioningTypeCode == "1")
                    {
                        BLL.ProjectManager.BatchTreatment("05", ObjFollowUp.ProjectCode, ObjFollowUp.PatientCode, "", DateTime.Now, DoctorResponsibility.DoctorKey, this.Page.User.Identity.Name);
                    }
                    else
                    {
                        BLL.ProjectManager.BatchTreatment("02", ObjFollowUp.ProjectCode, ObjFollowUp.PatientCode, "", DateTime.Now, DoctorResponsibility.DoctorKey, this.Page.User.Identity.Name);
                    }
                    // The patient's program end is updated, and a second event with code "13" is
                    // dated at the new follow-up date.
                    BLL.ProjectManager.FollowUpsManagment("UpdateEndOfProgramPatient", ProjectCode, "", ObjFollowUp.PatientCode);
                    BLL.ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "13", "", "", "5", ObjFollowUp.PatientCode, ProjectCode + "|" + ObjFollowUp.PatientCode, "", this.Page.User.Identity.Name, ObjFollowUp.FollowupDate);
                    // This return skips the FormDate update at the end of the method, so after the
                    // limit path the session header keeps its old date.
                    return;
                }
                else
                {
                    // Below the limit, the status is written back unchanged in "Status" mode and
                    // an event with code "0" is dated at the old planned date. The same batch
                    // treatment choice follows.
                    BLL.ProjectManager.FollowUpUpdate("Status", ObjFollowUp);
                    BLL.ProjectManager.EventsInsertAuto("PATIENT", ObjFollowUp.ProjectCode, "0", "", "", "5", ObjFollowUp.PatientCode, ObjFollowUp.ProjectCode + "|" + ObjFollowUp.PatientCode + "|" + ObjFollowUp.FormCode, "", this.Page.User.Identity.Name, dateprevu);
                    Objects.Projects.Project Protocol = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                    if (Protocol.ProportioningTypeCode == "3" || Protocol.ProportioningTypeCode == "1")
                    {
                        BLL.ProjectManager.BatchTreatment("05", ObjFollowUp.ProjectCode, ObjFollowUp.PatientCode, "", DateTime.Now, DoctorResponsibility.DoctorKey, this.Page.User.Identity.Name);
                    }
                    else
                    {
                        BLL.ProjectManager.BatchTreatment("02", ObjFollowUp.ProjectCode, ObjFollowUp.PatientCode, "", DateTime.Now, DoctorResponsibility.DoctorKey, this.Page.User.Identity.Name);
                    }
                }
            }

            ((Objects.Projects.FormDataHeader)Session["FormDataHeaderExceptional"]).FormDate = DTPShiftingDate.DateValue;
        }

        #endregion

        /// <summary>
        /// Opens the patient edit popup for the current project and patient, with both codes
        /// URL-encoded, through a script that Anthem runs after the callback.
        /// </summary>
        protected void Editing_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EditPatientFromCallCenter.aspx?ProjectCode="
                    + HttpUtility.UrlEncode(ProjectCode) + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode) + "\",'PatientEdit','left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
	}
}
