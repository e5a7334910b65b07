/*
 * Drives a data-entry screen for one patient visit form: a header with project, patient and visit
 * details, a visit list, a visit-type list and up to eight areas of questions, with save,
 * validate, shift, quota and edit actions. State lives in the session, chiefly
 * Session["FormDataHeader"], which is read both as a FormDataHeader and as a List<FormArea>. On a
 * first, non-postback load, Page_Load copies query-string codes into the session, fills the lists,
 * reloads the header and paints it. Every request then reattaches client scripts and rebinds each
 * FormArea to the area control for its rank. Handlers pull answers back with FillFormDataHeader
 * before saving, validating or opening popups.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Telerik.WebControls;
using Objects.Projects;
using System.Data;

namespace Modules.Projects.Controls.Formulaire
{
    /// <summary>
    /// Formulaire de saisie : Ecran principal
    /// </summary>
    public class Modules_Projects_Controls_Formulaire_CallCenterView : UserControl
    {
        /// <summary>
        /// Docking manager whose DockableObjects collection InitializeSessionList walks by
        /// position. BinData and FillFormDataHeader use its count as the upper bound on how many
        /// areas are bound or read back.
        /// </summary>
        protected RadDockingManager RDM;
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
        /// Despite its prefix this is a label. FillHeader writes the patient's sign-flag label text
        /// into it.
        /// </summary>
        protected Anthem.Label ChkConsentement;
        protected Anthem.Label LblDoctor;
        protected Anthem.Label LblDataDoctor;
        protected Anthem.Panel PnlMobileHeader;
        protected Anthem.Label LblQcm;
        protected Anthem.DropDownList DrpQcm;
        protected Anthem.ImageButton ImgBtnFirstForm;
        protected Anthem.ImageButton ImgBtnCurrentForm;
        protected Anthem.Label LblPatient;
        protected Anthem.Label LblDataFixedPatientCode;
        protected Anthem.Label LblDataFixedPatientFullName;
        protected Anthem.Label LblFormStatus;
        protected Anthem.Label LblDataFormStatus;
        protected Anthem.Label LblType;
        protected Anthem.DropDownList DrpType;
        protected Anthem.Label LblDatePrevu;
        protected Anthem.Label LblDataDatePrevu;
        protected Anthem.Label LblDateReel;
        protected Anthem.Label LblDataDateReel;
        protected Anthem.ImageButton ImgBtnDecaler;
        protected Anthem.Label LblQuotasPatient;
        protected Anthem.ImageButton ImgBtnQuotasPatient;
        protected Anthem.ImageButton ImgProject;
        protected Anthem.Panel PnlFixedHeader;
        protected Anthem.Label LblArea1;
        protected Anthem.Image ImgCollapseExpand1;
        /// <summary>
        /// Each numbered area n, from 1 to 8, uses the same five controls: a title label LblArea n
        /// found inside zone n, a toggle image ImgCollapseExpand n, a coloured panel, a dockable
        /// object holding the area control "Area" n, and a docking zone. GetObject and GetZone map
        /// the number to these fields.
        /// </summary>
        protected Anthem.Panel PnlRadDockingZone1;
        protected RadDockableObject RadDockableObject1;
        protected RadDockingZone RadDockingZone1;
        protected Anthem.Label LblArea2;
        protected Anthem.Image ImgCollapseExpand2;
        protected Anthem.Panel PnlRadDockingZone2;
        protected RadDockableObject RadDockableObject2;
        protected RadDockingZone RadDockingZone2;
        protected Anthem.Label LblArea3;
        protected Anthem.Image ImgCollapseExpand3;
        protected Anthem.Panel PnlRadDockingZone3;
        protected RadDockableObject RadDockableObject3;
        protected RadDockingZone RadDockingZone3;
        protected Anthem.Label LblArea4;
        protected Anthem.Image ImgCollapseExpand4;
        protected Anthem.Panel PnlRadDockingZone4;
        protected RadDockableObject RadDockableObject4;
        protected RadDockingZone RadDockingZone4;
        protected Anthem.Label LblArea5;
        protected Anthem.Image ImgCollapseExpand5;
        protected Anthem.Panel PnlRadDockingZone5;
        protected RadDockableObject RadDockableObject5;
        protected RadDockingZone RadDockingZone5;
        protected Anthem.Label LblArea6;
        protected Anthem.Image ImgCollapseExpand6;
        protected Anthem.Panel PnlRadDockingZone6;
        protected RadDockableObject RadDockableObject6;
        protected RadDockingZone RadDockingZone6;
        protected Anthem.Label LblArea7;
        protected Anthem.Image ImgCollapseExpand7;
        protected Anthem.Panel PnlRadDockingZone7;
        protected RadDockableObject RadDockableObject7;
        protected RadDockingZone RadDockingZone7;
        protected Anthem.Label LblArea8;
        protected Anthem.Image ImgCollapseExpand8;
        protected Anthem.Panel PnlRadDockingZone8;
        protected RadDockableObject RadDockableObject8;
        protected RadDockingZone RadDockingZone8;
        /// <summary>
        /// SetColorToPanel gives this panel either a themed background image or a flat status
        /// colour.
        /// </summary>
        protected Anthem.Panel PnlDetail;

        /// <summary>
        /// Gestion des profils.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get
            {
                // Casts the current context's profile to the generated ProfileCommon type. Its
                // Theme and Culture values build every theme image path and the colour choice in
                // this control.
                return (ProfileCommon)Context.Profile;
            }
        }

        /// <summary>
        /// Gestion des variables globales de l'application.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Mot clé pour les ajouts de référencé
        /// </summary>
        public string KeyWord
        {
            get
            {
                // A missing entry yields an empty string, never null. DrpType_SelectedIndexChanged
                // sets this value to "VISITETYPE" before it opens the referential popup.
                if (Session["P_KeyWord"] != null)
                {
                    return Session["P_KeyWord"].ToString();
                }

                return "";
            }
            set
            {
                // Storing null makes the getter return "" again, because the getter tests the
                // entry for null.
                Session["P_KeyWord"] = value;
            }
        }

        /// <summary>
        /// Code du projet.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                // Like the other code properties, the value lives in the session rather than in
                // the control. It survives every postback and popup round trip, is seen by any
                // page of the same session that uses this key, and reads as "" when absent. The
                // guards in ImgBtnSave_Click and ImgBtnValidate_Click test for exactly that empty
                // string.
                if (Session["CallCenter_ProjectCode"] != null)
                {
                    return Session["CallCenter_ProjectCode"].ToString();
                }

                return "";
            }
            set
            {
                // Set from the query string on a first load; every BLL lookup on this screen is
                // scoped by it.
                Session["CallCenter_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// Code du patient.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["CallCenter_PatientCode"] != null)
                {
                    // Read as "" until set; together with ProjectCode it scopes the follow-up,
                    // responsibility and patient lookups.
                    return Session["CallCenter_PatientCode"].ToString();
                }

                return "";
            }
            set
            {
                Session["CallCenter_PatientCode"] = value;
            }
        }

        /// <summary>
        /// Code du formulaire.
        /// </summary>
        public string FormCode
        {
            get
            {
                if (Session["CallCenter_FormCode"] != null)
                {
                    // DrpQcm_SelectedIndexChanged and CurrentOrCurrentForm keep this equal to
                    // DrpQcm's selected value. FillDrpQcm selects it on a first load, and
                    // UpdateFollowUpExecute reads this property instead of the list.
                    return Session["CallCenter_FormCode"].ToString();
                }

                return "";
            }
            set
            {
                Session["CallCenter_FormCode"] = value;
            }
        }

        /// <summary>
        /// Code de l'action.
        /// </summary>
        public string ActionCode
        {
            get
            {
                if (Session["CallCenter_ActionCode"] != null)
                {
                    // DrpQcm_SelectedIndexChanged refreshes it from the follow-up of the newly
                    // chosen form. The save, validate and quick-validate guards require it to be
                    // non-empty.
                    return Session["CallCenter_ActionCode"].ToString();
                }

                return "";
            }
            set
            {
                Session["CallCenter_ActionCode"] = value;
            }
        }

        /// <summary>
        /// Code de l'intervenant.
        /// </summary>
        public string SourceKey
        {
            get
            {
                if (Session["Form_SourceKey"] != null)
                {
                    // SetColorToPanel compares it with the header's SourceKey and InitialSourceKey
                    // to decide whether this screen may keep editing the visit.
                    return Session["Form_SourceKey"].ToString();
                }

                return "";
            }
            set
            {
                Session["Form_SourceKey"] = value;
            }
        }

        /// <summary>
        /// Code du destinataire.
        /// </summary>
        public string DestinationKey
        {
            get
            {
                if (Session["Form_DestinationKey"] != null)
                {
                    // Here it is only checked for emptiness in the action guards.
                    return Session["Form_DestinationKey"].ToString();
                }

                return "";
            }
            set
            {
                Session["Form_DestinationKey"] = value;
            }
        }

        /// <summary>
        /// Libellé du forms.
        /// </summary>
        public string FormLabel
        {
            get
            {
                if (Session["Form_FormLabel"] != null)
                {
                    // Stored from the query string on a first load.
                    return Session["Form_FormLabel"].ToString();
                }

                return "";
            }
            set
            {
                Session["Form_FormLabel"] = value;
            }
        }

        /// <summary>
        /// Code du type de visite.
        /// </summary>
        public string VisiteTypeCode
        {
            get
            {
                if (Session["Form_VisiteTypeCode"] != null)
                {
                    // Holds the last visit type chosen in DrpType. DrpType_SelectedIndexChanged
                    // stores any value except "NEW", and FillDrpType reselects it when the list is
                    // rebuilt.
                    return Session["Form_VisiteTypeCode"].ToString();
                }

                return "";
            }
            set
            {
                Session["Form_VisiteTypeCode"] = value;
            }
        }

        #region " EVENT LOAD "

        /// <summary>
        /// Evenement de chargement de la page.
        ///     - création du RDM.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            //On effectue ici tout ce qui n'a pas besoin d'être effectué en cas de postback Anthem          

            if (!Page.IsPostBack)
            {
                // The flag is unboxed directly, so Session["IsFirstLoad"] must already hold a
                // bool, and a missing entry throws. True means the context comes from the query
                // string. The validate actions set it to false, so the page reload triggered after
                // a save lands in the else branch.
                if ((bool)Session["IsFirstLoad"] == true)
                {
                    // Each parameter overwrites its session value only when present. A parameter
                    // missing from the URL keeps whatever the same session stored earlier.
                    // Example: a URL with ProjectCode and PatientCode but no FormCode keeps the
                    // previous FormCode, and FillDrpQcm selects it only if that form appears in
                    // the new list.
                    if (Request.QueryString["ProjectCode"] != null)
                    {
                        ProjectCode = Request.QueryString["ProjectCode"].ToString();
                    }

                    if (Request.QueryString["FormCode"] != null)
                    {
                        FormCode = Request.QueryString["FormCode"].ToString();
                    }

                    if (Request.QueryString["FormLabel"] != null)
                    {
                        FormLabel = Request.QueryString["FormLabel"].ToString();
                    }

                    if (Request.QueryString["PatientCode"] != null)
                    {
                        PatientCode = Request.QueryString["PatientCode"].ToString();
                    }

                    if (Request.QueryString["ActionCode"] != null)
                    {
                        ActionCode = Request.QueryString["ActionCode"].ToString();
                    }

                    if (Request.QueryString["SourceKey"] != null)
                    {
                        SourceKey = Request.QueryString["SourceKey"].ToString();
                    }

                    if (Request.QueryString["DestinationKey"] != null)
                    {
                        DestinationKey = Request.QueryString["DestinationKey"].ToString();
                    }
                }

                else
                {
                    // On a later fresh load, the query string is ignored and the session values
                    // are kept. The script written straight into the response makes the opening
                    // window reload its own address, so it shows what was saved here. This relies
                    // on the page having an opener window.
                    HttpContext.Current.Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }


                // Applies the profile theme to the docking manager.
                Objects.Commun.Commun.SetSginToRDM(RDM, Profile.Theme);

                //Excécution de ce qui ne dois être fait que la première fois
                FillDrpQcm();
                // FillDrpQcm runs before InitializeSessionList because InitializeSessionList reads
                // DrpQcm.SelectedValue to pick the follow-up it loads. FillHeader and
                // SetColorToPanel come after it because they read the header it stores in
                // Session["FormDataHeader"].
                FillDrpType();
                // Reloads the header only when IsFormLoaded is true, and empties every area. The
                // areas are refilled by BinData later in this same Page_Load.
                InitializeSessionList();
                FillHeader();
                InitializeGlobalisation();
                // Must follow FillDrpType and FillDrpQcm, since it selects the header's visit type
                // in DrpType and styles the selected DrpQcm item. The unconditional steps after
                // this block run on every request, postbacks included: item colours, client
                // scripts, BinData, and storing this instance in Session["CallCenterView"].
                SetColorToPanel();
            }

            //Attribution des couleur des élements
            SetItemsColors();

            //Sabier ?
            AddSabierToControls();

            //Bind
            BinData();

            //Initialisation sa session concernant les public function
            Session["CallCenterView"] = this;
        }

        #endregion

        #region " ROUTINE "

        /// <summary>
        /// Evenement du chargement mobile.
        /// </summary>
        private void InitializeSessionList()
        {
            // IsFormLoaded works as a one-shot skip, and it must already hold a bool. When true,
            // the header is reloaded from storage, replacing answers not yet saved. When false, it
            // is only set back to true, and the current session header with the answers gathered
            // by FillFormDataHeader is kept. The shift popup, the new-visit-type popup and a
            // failed CheckAnswers clear it for this reason.
            if ((bool)Session["IsFormLoaded"] == true)
            {
                Objects.Projects.FollowUp studFollowup = new Objects.Projects.FollowUp();
                // The follow-up of the selected form for this project and patient, with status
                // "00"; its status code decides which view is loaded.
                studFollowup = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture);
                // Follow-up status "01" loads the view named "FormulaireClosed"; any other status
                // loads the view named "Formulaire". Either result replaces the session header
                // object.
                if (studFollowup.FollowupStatusCode == "01")
                {
                    Session["FormDataHeader"] = BLL.ProjectManager.FillFormView("FormulaireClosed", ProjectCode, PatientCode, DrpQcm.SelectedValue, Profile.Culture);
                }
                else
                {
                    Session["FormDataHeader"] = BLL.ProjectManager.FillFormView("Formulaire", ProjectCode, PatientCode, DrpQcm.SelectedValue, Profile.Culture);
                }
            }
            else
            {
                Session["IsFormLoaded"] = true;
            }

            // Runs for every dockable object, not only those that will get data, so areas the new
            // header does not use end up empty and untitled. The loop is 1-based because the
            // controls are named from 1. Collection index i-1 pairs with "Area"+i and "LblArea"+i,
            // so the collection order must match the numbering.
            for (int i = 1; i <= RDM.DockableObjects.Count; i++)
            {
                // Resets each dockable object to expanded on the server.
                RDM.DockableObjects[i - 1].Expanded = true;
                Modules_Projects_Controls_Formulaire_Area area = new Modules_Projects_Controls_Formulaire_Area();
                // Each dockable object must contain an area control named "Area" plus its
                // position, or the Clear call below has nothing to act on.
                area = (Modules_Projects_Controls_Formulaire_Area)RDM.DockableObjects[i - 1].FindControl("Area" + i);
                area.Clear();
                ((Label)GetZone(i.ToString()).FindControl("LblArea" + i)).Text = "";
                ((Anthem.Label)GetZone(i.ToString()).FindControl("LblArea" + i)).UpdateAfterCallBack = true;
            }
        }

        /// <summary>
        /// Evenement du chargement.
        /// </summary>
        private void BinData()
        {
            // Runs on every request from Page_Load, and again after reloads. The control instances
            // are rebuilt on each request, so the two event handlers attached below last only for
            // the current request. The loop stops at the smaller of the area count and the number
            // of dockable objects: with 10 areas and 8 objects, only list entries 0 to 7 are
            // bound.
            for (int i = 0; i < ((List<FormArea>)Session["FormDataHeader"]).Count && i < RDM.DockableObjects.Count; i++)
            {
                Modules_Projects_Controls_Formulaire_Area area = new Modules_Projects_Controls_Formulaire_Area();
                // Placement goes by AreaRank, not by list position. An area with rank 3 binds to
                // the control "Area3" inside RadDockableObject3, and its title goes to "LblArea3"
                // inside RadDockingZone3. GetObject and GetZone send any rank outside 1 to 7 to
                // the eighth slot.
                area = (Modules_Projects_Controls_Formulaire_Area)GetObject(((List<FormArea>)Session["FormDataHeader"])[i].AreaRank.ToString()).FindControl("Area" + ((List<FormArea>)Session["FormDataHeader"])[i].AreaRank.ToString());

                ((Label)GetZone(((List<FormArea>)Session["FormDataHeader"])[i].AreaRank.ToString()).FindControl("LblArea" + ((List<FormArea>)Session["FormDataHeader"])[i].AreaRank.ToString())).Text = ((List<FormArea>)Session["FormDataHeader"])[i].AreaLabel;
                ((Anthem.Label)GetZone(((List<FormArea>)Session["FormDataHeader"])[i].AreaRank.ToString()).FindControl("LblArea" + ((List<FormArea>)Session["FormDataHeader"])[i].AreaRank.ToString())).UpdateAfterCallBack = true;

                // Hands the area control the FormArea at list position i. SetQuestionList then
                // builds the question list from it, and FillFormDataHeader later calls the
                // matching GetQuestionList on the same control.
                area.AreaData = ((List<FormArea>)Session["FormDataHeader"])[i];
                area.SetQuestionList();
                // Both area commands route to handlers that only call FillFormDataHeader, so every
                // multicriteria search or checkbox-list action first pulls the answers of all
                // areas back into the session header.
                area.ExtendMulticriteriaSearchCommand += ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand;
                area.ExtendCheckBoxListCommand += ExtendCheckBox_ExtendCheckBoxCommand;
            }
        }

        /// <summary>
        /// retourne le Radockable correspondant
        /// </summary>
        /// <param name="id"></param>
        /// <returns></returns>
        public RadDockableObject GetObject(string id)
        {

            // Maps an area number given as text to its dockable object. Only the exact strings "1"
            // to "7" match. Anything else, including "8", "0", "10", "" or null, returns
            // RadDockableObject8, so this never returns null.
            if (id == "1")
            {
                return RadDockableObject1;
            }

            if (id == "2")
            {
                return RadDockableObject2;
            }

            if (id == "3")
            {
                return RadDockableObject3;
            }

            if (id == "4")
            {
                return RadDockableObject4;
            }

            if (id == "5")
            {
                return RadDockableObject5;
            }

            if (id == "6")
            {
                return RadDockableObject6;
            }

            if (id == "7")
            {
                return RadDockableObject7;
            }

            return RadDockableObject8;
        }

        /// <summary>
        /// retourne l'id du Radockable correspondant
        /// </summary>
        /// <param name="wpz"></param>
        /// <returns></returns>
        public string GetIdObject(RadDockableObject wpz)
        {

            // Inverse of GetObject, using reference equality. Any object that is none of the first
            // seven, including null or a control from elsewhere, reports "8".
            if (wpz == RadDockableObject1)
            {
                return "1";
            }

            if (wpz == RadDockableObject2)
            {
                return "2";
            }

            if (wpz == RadDockableObject3)
            {
                return "3";
            }

            if (wpz == RadDockableObject4)
            {
                return "4";
            }

            if (wpz == RadDockableObject5)
            {
                return "5";
            }

            if (wpz == RadDockableObject6)
            {
                return "6";
            }

            if (wpz == RadDockableObject7)
            {
                return "7";
            }

            return "8";
        }

        /// <summary>
        /// retourne le RadDocking correspondant
        /// </summary>
        /// <param name="id"></param>
        /// <returns></returns>
        public RadDockingZone GetZone(string id)
        {

            // Same mapping as GetObject, but for docking zones. InitializeSessionList and BinData
            // look up each area's title label inside the returned zone.
            if (id == "1")
            {
                return RadDockingZone1;
            }

            if (id == "2")
            {
                return RadDockingZone2;
            }

            if (id == "3")
            {
                return RadDockingZone3;
            }

            if (id == "4")
            {
                return RadDockingZone4;
            }

            if (id == "5")
            {
                return RadDockingZone5;
            }

            if (id == "6")
            {
                return RadDockingZone6;
            }

            if (id == "7")
            {
                return RadDockingZone7;
            }

            return RadDockingZone8;
        }

        /// <summary>
        /// retourne l'id du RadDocking correspondant
        /// </summary>
        /// <param name="wpz"></param>
        /// <returns></returns>
        public string GetIdZone(RadDockingZone wpz)
        {

            // Inverse of GetZone, using reference equality, with the same fall-through to "8".
            if (wpz == RadDockingZone1)
            {
                return "1";
            }

            if (wpz == RadDockingZone2)
            {
                return "2";
            }

            if (wpz == RadDockingZone3)
            {
                return "3";
            }

            if (wpz == RadDockingZone4)
            {
                return "4";
            }

            if (wpz == RadDockingZone5)
            {
                return "5";
            }

            if (wpz == RadDockingZone6)
            {
                return "6";
            }

            if (wpz == RadDockingZone7)
            {
                return "7";
            }

            return "8";
        }

        /// <summary>
        /// Evenement de la mise à jour des couleurs.
        /// </summary>
        private void SetItemsColors()
        {
            // Applies the theme to DrpType on every request. DrpQcm's selected item is styled
            // separately in SetColorToPanel.
            Objects.Commun.Commun.SetItemColor(DrpType, Profile.Theme);
        }

        /// <summary>
        /// Evenement pour la mise à jour le style des panels.
        /// </summary>
        private void SetColorToPanel()
        {
            // Colour used for an open, editable visit, picked from the profile theme.
            string clrSearch = "";

            // An unknown or null theme falls to the default, which uses the same value as "BLUE".
            switch (Profile.Theme)
            {
                case "BLUE":
                    clrSearch = "#38ABE8";
                    break;
                case "GREEN":
                    clrSearch = "#b8d7b1";
                    break;
                case "CREME":
                    clrSearch = "#D6A34D";
                    break;
                default:
                    clrSearch = "#38ABE8";
                    break;
            }

            var objUser = new Objects.Users.User();
            // The signed-in user's intervening key is compared with the header's keys at the end
            // of this method to decide whether editing stays allowed.
            objUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);

            BLL.CommunManager.ReferencesGetLabel("KeyCode", "00", "FOLLOWUPSTATUS", Profile.Culture);

            // Quota controls are allowed by default and refused for projects whose
            // ProportioningTypeCode is "3". The branches below may still hide them.
            bool isMqValide = true;

            // Only the project's ProportioningTypeCode is used from this lookup.
            Objects.Projects.Project studProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

            BLL.ProjectManager.ActionGet("ActionCode", ProjectCode, ActionCode, Profile.Culture);

            if (studProject.ProportioningTypeCode == "3")
            {
                isMqValide = false;
            }

            //Projet ouvert
            if (((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Opened
                && ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Undefined)
            {
                //Panned bouton
                ImgBtnSave.Visible = true;
                // First branch: an opened project whose header type is Undefined. It is the only
                // branch that shows the save, validate and shift buttons and enables DrpType and
                // the project-logo quick validation. The status label, the selected visit and all
                // eight panels take the theme colour.
                ImgBtnValidate.Visible = true;
                ImgBtnDecaler.Visible = true;
                ImgBtnQuotasPatient.Visible = isMqValide;
                LblQuotasPatient.Visible = isMqValide;
                ImgProject.Enabled = true;
                DrpType.Enabled = true;
                //Panned bouton
                ImgBtnEdit.Visible = true;

                LblDataFormStatus.Text = LblDataFormStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).StatusLabel;
                LblDataFormStatus.ForeColor = System.Drawing.Color.FromName(clrSearch);

                // SelectedItem is null when the list is empty, so the style is added only when a
                // visit is selected.
                if (DrpQcm.SelectedItem != null)
                {
                    DrpQcm.Items[DrpQcm.SelectedIndex].Attributes.Add("style", "color:'#38ABE8' ");
                }

                // Selects the header's visit type only when DrpType contains it; otherwise the
                // current choice stays. The other branches repeat this rule.
                if (DrpType.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).VisiteTypeCode) != null)
                {
                    DrpType.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).VisiteTypeCode;
                }


                //Panels
                PnlRadDockingZone1.BackColor = System.Drawing.Color.FromName(clrSearch);
                // Zones 2 to 8 copy zone 1's colour, so all eight panels always match; the other
                // branches follow the same pattern.
                PnlRadDockingZone2.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone3.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone4.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone5.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone6.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone7.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone8.BackColor = PnlRadDockingZone1.BackColor;

                // Only this branch sets the dockable objects' border colours, and it applies the
                // same theme colour to all eight.
                RadDockableObject1.BorderColor = System.Drawing.Color.FromName(clrSearch);
                RadDockableObject2.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject3.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject4.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject5.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject6.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject7.BorderColor = RadDockableObject1.BorderColor;
                RadDockableObject8.BorderColor = RadDockableObject1.BorderColor;

                //Bould
                PnlDetail.BackImageUrl = "/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_backgroundpanel.gif";
                // The menu panel reuses the detail panel's image, whose URL is built from the
                // session SitePath and the theme_culture folder.
                PnlMenuPrincipale.BackImageUrl = PnlDetail.BackImageUrl;
            }
            //Projet clos / visite ouverte
            else if (((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Closed
                || ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Opened)
            {
                //Panned bouton
                ImgBtnSave.Visible = false;
                // Second branch: a closed project, or any project whose header type is Opened.
                // Save, validate, shift, DrpType and the logo are turned off, edit stays visible,
                // and the panels switch to "#faa057" instead of the image. Closed projects always
                // stop here, so the next branch is reached only for header type Closed on a
                // project that is not closed.
                ImgBtnValidate.Visible = false;
                ImgProject.Enabled = false;
                ImgBtnQuotasPatient.Visible = isMqValide;
                LblQuotasPatient.Visible = isMqValide;
                ImgBtnEdit.Visible = true;

                // On a closed project the quota controls are hidden whatever isMqValide says. With
                // header type Opened on another project, they follow isMqValide as set just above.
                if (((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Closed)
                {
                    ImgBtnQuotasPatient.Visible = false;
                    LblQuotasPatient.Visible = false;
                }

                ImgBtnDecaler.Visible = false;
                DrpType.Enabled = false;

                LblDataFormStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).StatusLabel;
                LblDataFormStatus.ForeColor = System.Drawing.Color.FromName("#ffb100");

                if (DrpQcm.SelectedItem != null)
                {
                    DrpQcm.Items[DrpQcm.SelectedIndex].Attributes.Add("style", "color:'#ffb100' ");
                }

                if (DrpType.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).VisiteTypeCode) != null)
                {
                    DrpType.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).VisiteTypeCode;
                }

                //Panels
                PnlRadDockingZone1.BackColor = System.Drawing.Color.FromName("#faa057");
                PnlRadDockingZone2.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone3.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone4.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone5.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone6.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone7.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone8.BackColor = PnlRadDockingZone1.BackColor;

                //Bould
                PnlDetail.BackImageUrl = "";
                PnlMenuPrincipale.BackImageUrl = "";
                // The images are cleared just above, because a background image is drawn over a
                // background colour and would hide the flat status colour.
                PnlDetail.BackColor = PnlRadDockingZone1.BackColor;
                PnlMenuPrincipale.BackColor = PnlRadDockingZone1.BackColor;
            }
            //Projet clos / visite validé
            else if (((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Closed
               || ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Closed)
            {
                // Third branch: header type Closed on a project that is not closed. Everything
                // except edit is locked, and the quota controls are hidden whatever the
                // proportioning type. The panels take "#afd77c", the status text keeps the theme
                // colour, and the selected visit is styled "#218b22".
                LblDataFormStatus.Text = LblDataFormStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).StatusLabel;
                LblDataFormStatus.ForeColor = System.Drawing.Color.FromName(clrSearch);

                if (DrpQcm.SelectedItem != null)
                {
                    DrpQcm.Items[DrpQcm.SelectedIndex].Attributes.Add("style", "color:'#218b22' ");
                }

                ImgBtnSave.Visible = false;
                ImgBtnValidate.Visible = false;
                ImgProject.Enabled = false;
                DrpType.Enabled = false;
                ImgBtnQuotasPatient.Visible = false;
                LblQuotasPatient.Visible = false;
                ImgBtnDecaler.Visible = false;
                ImgBtnEdit.Visible = true;

                //Panels
                PnlRadDockingZone1.BackColor = System.Drawing.Color.FromName("#afd77c");
                PnlRadDockingZone2.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone3.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone4.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone5.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone6.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone7.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone8.BackColor = PnlRadDockingZone1.BackColor;

                //Bould
                PnlDetail.BackImageUrl = "";
                PnlMenuPrincipale.BackImageUrl = "";
                PnlDetail.BackColor = PnlRadDockingZone1.BackColor;
                PnlMenuPrincipale.BackColor = PnlRadDockingZone1.BackColor;
                RadDockingZone1.BorderColor = System.Drawing.Color.FromName("#afd77c");
            }
            //Projet ouvert / visite ouverte
            else if (((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.None)
            {
                // Fourth branch: header type None. It uses the same locked layout and colours as
                // the second branch, with the quota controls always hidden. When no branch
                // matches, nothing in this chain changes the buttons or colours.
                ImgBtnSave.Visible = false;
                ImgBtnValidate.Visible = false;
                ImgBtnDecaler.Visible = false;
                ImgProject.Enabled = false;
                ImgBtnQuotasPatient.Visible = false;
                LblQuotasPatient.Visible = false;
                DrpType.Enabled = false;
                ImgBtnEdit.Visible = true;

                LblDataFormStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).StatusLabel;
                LblDataFormStatus.ForeColor = System.Drawing.Color.FromName("#ffb100");

                if (DrpQcm.SelectedItem != null)
                {
                    DrpQcm.Items[DrpQcm.SelectedIndex].Attributes.Add("style", "color:'#ffb100' ");
                }

                if (DrpType.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).VisiteTypeCode) != null)
                {
                    DrpType.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).VisiteTypeCode;
                }

                //Panels
                PnlRadDockingZone1.BackColor = System.Drawing.Color.FromName("#faa057");
                PnlRadDockingZone2.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone3.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone4.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone5.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone6.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone7.BackColor = PnlRadDockingZone1.BackColor;
                PnlRadDockingZone8.BackColor = PnlRadDockingZone1.BackColor;

                //Bould
                PnlDetail.BackImageUrl = "";
                PnlMenuPrincipale.BackImageUrl = "";
                PnlDetail.BackColor = PnlRadDockingZone1.BackColor;
                PnlMenuPrincipale.BackColor = PnlRadDockingZone1.BackColor;
            }

            // Ownership lock, applied after the branches. When the header status is "00", editing
            // is switched off unless the user's intervening key or this screen's SourceKey equals
            // the header's SourceKey or its InitialSourceKey. Example: user key "U2", screen
            // SourceKey "S1", header keys "U1" and "S9" differ on all four comparisons, so save,
            // validate, shift, the logo and DrpType are disabled, even in the first branch.
            if (objUser.InterveningKey != ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).InitialSourceKey
                && objUser.InterveningKey != ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).SourceKey
                && ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).SourceKey != SourceKey
                && ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).InitialSourceKey != SourceKey
                && ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).StatusCode == "00")
            {
                ImgBtnSave.Visible = false;
                ImgBtnValidate.Visible = false;
                ImgProject.Enabled = false;
                ImgBtnDecaler.Visible = false;
                DrpType.Enabled = false;

            }

            // Anthem re-renders in a callback response only the controls flagged with
            // UpdateAfterCallBack. Every control whose look may have changed above is flagged, so
            // the browser sees changes made during callbacks.
            ImgBtnQuotasPatient.UpdateAfterCallBack = true;
            LblQuotasPatient.UpdateAfterCallBack = true;

            ImgProject.UpdateAfterCallBack = true;
            PnlDetail.UpdateAfterCallBack = true;
            PnlMenuPrincipale.UpdateAfterCallBack = true;
            DrpType.UpdateAfterCallBack = true;
            DrpQcm.UpdateAfterCallBack = true;

            ImgBtnDecaler.UpdateAfterCallBack = true;
            ImgBtnSave.UpdateAfterCallBack = true;
            ImgBtnEdit.UpdateAfterCallBack = true;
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
        }

        /// <summary>
        /// Evenement du remplissage de la liste déroulantes des formulaires.
        /// </summary>
        private void FillDrpQcm()
        {
            DataSet dstTmp = new DataSet();
            // Lists the distinct forms that have follow-ups with status "00" for this project and
            // patient. The remaining empty strings, zeros and current dates are the other
            // positional arguments of FollowUpList.
            dstTmp = BLL.ProjectManager.FollowUpList("DistinctForm", 0, ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", PatientCode, "", "", "", DateTime.Now, DateTime.Now, DateTime.Now, "00", "", "", "", "", "", "", "", "", 0, "", "");

            // Cleared first, so a refill never duplicates entries.
            DrpQcm.Items.Clear();

            // A result with no table leaves the list empty. DrpQcm.SelectedValue is then "", and
            // the save and validate guards refuse to act.
            if (dstTmp.Tables.Count > 0)
            {
                foreach (DataRow dtrTmp in dstTmp.Tables[0].Rows)
                {
                    // Text is the follow-up label and value is the form code, so SelectedValue is
                    // what FormCode and every BLL lookup use.
                    DrpQcm.Items.Add(new ListItem(dtrTmp["FollowupLabel"].ToString(), dtrTmp["FormCode"].ToString()));
                }
            }

            // When the stored FormCode is not in the list, nothing is selected explicitly, and the
            // DropDownList reports its first item as selected, so the first listed form is the one
            // loaded.
            if (DrpQcm.Items.FindByValue(FormCode) != null)
            {
                DrpQcm.SelectedValue = FormCode;
            }

            // Flagged so the refilled list is sent back in a callback.
            DrpQcm.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Evenement du remplissage de drop liste des types d'évènements
        /// </summary>
        private void FillDrpType()
        {
            // Loads the "VISITETYPE" referential into DrpType, sorts it, then adds one more entry
            // through AddItemToDrp with "M".
            Objects.Commun.Commun.FillDrpReferenciel("VISITETYPE", DrpType);
            Objects.Commun.Commun.SortDrp(DrpType, true);
            Objects.Commun.Commun.AddItemToDrp(DrpType, "M");

            // Reselects the visit type chosen earlier in the session. SetColorToPanel may later
            // replace it with the header's own visit type.
            if (DrpType.Items.FindByValue(VisiteTypeCode) != null)
            {
                DrpType.SelectedValue = VisiteTypeCode;
            }

            DrpType.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Evenement du remplissage du header.
        /// </summary>
        private void FillHeader()
        {
            //Si l'utilisateur peut cliquer su le logo projet pour le valider
            ImgProject.ImageUrl = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).ProjectImageUrl;

            // Copies display fields from the session header into the header labels. It must run
            // after InitializeSessionList has stored the header it reads.
            LblDataStatus.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).ProjectStatus;
            LblDataFixedProject.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).ProjectType;

            LblDataHospitalDate.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientHospitalizationDateLabel;
            LblDataAdesionDate.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientInscriptionDateLabel;

            ChkConsentement.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientSignFlagLabel;
            LblDataFixedPatientCode.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientCode + " ";
            LblDataFixedPatientFullName.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientName;
            //Visite
            LblDataDatePrevu.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).InitialFormDate.ToShortDateString();
            // The planned and actual visit dates use ToShortDateString, so their format follows
            // the current thread culture.
            LblDataDateReel.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDate.ToShortDateString();
            //Roles
            LblDataDoctor.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientDoctorName;
            LblDataEducator.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientEducatorName;
            LblDataCoordinateur.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientCoordinatorName;
            LblDataMedicalStruct.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientStructName;
            LblDataArea.Text = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).PatientSectorName;

            // Every label written above is flagged, so the header refreshes in callback responses
            // too.
            LblDataDatePrevu.UpdateAfterCallBack = true;
            LblDataDateReel.UpdateAfterCallBack = true;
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
        /// Evenement du chargement de la globlisation.
        /// </summary>
        private void InitializeGlobalisation()
        {
            // Sets tooltips and captions from the Resources classes, adding " : " after each
            // caption. Page_Load runs this only on a first, non-postback load.
            ImgBtnCollapse.ToolTip = Resources.Commun.ImgBtnCollapse;
            ImgBtnExpand.ToolTip = Resources.Commun.ImgBtnShow;

            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnCancel;

            LblPatient.Text = Resources.Projects.LblPatient + " : ";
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
            ImgBtnDecaler.ToolTip = Resources.Projects.Mnushift;

            ImgBtnFirstForm.ToolTip = Resources.Commun.ImgBtnFirstForm;
            ImgBtnCurrentForm.ToolTip = Resources.Commun.ImgBtnCurrentForm;

            ImgBtnCollapseAll.ToolTip = Resources.Commun.ImgBtnCollapse;
            ImgBtnExpandAll.ToolTip = Resources.Commun.ImgBtnShow;

            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;

            ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnValidate;

            // The project logo carries the validate tooltip because clicking it runs
            // ImgProject_OnClick, a quick validation.
            ImgProject.ToolTip = Resources.Commun.ImgBtnValidate;

            ImgBtnQuotasPatient.ToolTip = Resources.Projects.MnuQuotasOutOfVisite;
            LblQuotasPatient.Text = Resources.Projects.MnuQuotasOutOfVisite + " : ";
        }

        /// <summary>
        /// Evenement pour l'attribution des effects de survol
        /// </summary>
        private void AddSabierToControls()
        {
            //Zone
            ((Image)RadDockingZone1.FindControl("ImgCollapseExpand1")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject1.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");
            ((Image)RadDockingZone2.FindControl("ImgCollapseExpand2")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject2.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");
            ((Image)RadDockingZone3.FindControl("ImgCollapseExpand3")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject3.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");
            ((Image)RadDockingZone4.FindControl("ImgCollapseExpand4")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject4.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");
            ((Image)RadDockingZone5.FindControl("ImgCollapseExpand5")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject5.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");
            ((Image)RadDockingZone6.FindControl("ImgCollapseExpand6")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject6.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");
            ((Image)RadDockingZone7.FindControl("ImgCollapseExpand7")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject7.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");
            ((Image)RadDockingZone8.FindControl("ImgCollapseExpand8")).Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject8.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            //Expand tout
            string strExpandAll = "ExpandDockableObjectWithFlag('" + RadDockableObject1.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone1.FindControl("ImgCollapseExpand1")).ClientID + "',true);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject2.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone2.FindControl("ImgCollapseExpand2")).ClientID + "',true);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject3.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone3.FindControl("ImgCollapseExpand3")).ClientID + "',true);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject4.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone4.FindControl("ImgCollapseExpand4")).ClientID + "',true);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject5.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone5.FindControl("ImgCollapseExpand5")).ClientID + "',true);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject6.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone6.FindControl("ImgCollapseExpand6")).ClientID + "',true);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject7.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone7.FindControl("ImgCollapseExpand7")).ClientID + "',true);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject8.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone8.FindControl("ImgCollapseExpand8")).ClientID + "',true);";

            //Collapse tout
            string strCollapseAll = "ExpandDockableObjectWithFlag('" + RadDockableObject1.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone1.FindControl("ImgCollapseExpand1")).ClientID + "',false);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject2.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone2.FindControl("ImgCollapseExpand2")).ClientID + "',false);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject3.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone3.FindControl("ImgCollapseExpand3")).ClientID + "',false);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject4.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone4.FindControl("ImgCollapseExpand4")).ClientID + "',false);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject5.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone5.FindControl("ImgCollapseExpand5")).ClientID + "',false);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject6.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone6.FindControl("ImgCollapseExpand6")).ClientID + "',false);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject7.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone7.FindControl("ImgCollapseExpand7")).ClientID + "',false);"
                                        + "ExpandDockableObjectWithFlag('" + RadDockableObject8.ClientID + "','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + HttpContext.Current.Session["SitePath"] + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif','" + ((Image)RadDockingZone8.FindControl("ImgCollapseExpand8")).ClientID + "',false);";

            // Each zone's toggle image gets a client onClick that calls ExpandDockableObject with
            // its dockable object's ClientID and the expand and collapse icons of the user's theme
            // and culture. The expand-all and collapse-all images call
            // ExpandDockableObjectWithFlag for all eight areas, with true or false. Example:
            // SitePath "app", theme "BLUE" and culture "fr-FR" give
            // "/app/App_Themes/BLUE_fr-FR/Images/ImgCommun/img_mn_expand.gif".
            ImgBtnExpandAll.Attributes.Add("onClick", strExpandAll);
            ImgBtnCollapseAll.Attributes.Add("onClick", strCollapseAll);

            //Images boutosn
            Objects.Commun.Commun.AddSurvol(ImgBtnFiche);
            // Hover image swaps for the toolbar buttons, added through the shared helper on every
            // request.
            Objects.Commun.Commun.AddSurvol(ImgBtnFirstForm);
            Objects.Commun.Commun.AddSurvol(ImgBtnCurrentForm);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnValidate);
            Objects.Commun.Commun.AddSurvol(ImgBtnDecaler);
            Objects.Commun.Commun.AddSurvol(ImgBtnQuotasPatient);
        }

        /// <summary>
        /// Evenement pour l'attribution des effects de survol
        /// </summary>
        private void AddSurvolToLoginStatus(LoginStatus lngStatus)
        {
            // Keeps the file-name part of the logout image URL, from its last "/" with the slash
            // included. A URL without "/" makes Substring(-1) throw.
            string strInPath = lngStatus.LogoutImageUrl.Substring(lngStatus.LogoutImageUrl.LastIndexOf("/"));
            // The mouse-out path is the same file name, unchanged.
            string strOutPath = lngStatus.LogoutImageUrl.Substring(lngStatus.LogoutImageUrl.LastIndexOf("/"));

            // Inserts "_survol" before the last "." of the file name, so "/logout.gif" becomes
            // "/logout_survol.gif". A name without "." makes Remove(-1) throw.
            strInPath = strInPath.Remove(strInPath.LastIndexOf(".")) + "_survol" + strInPath.Substring(strInPath.LastIndexOf("."));

            // Both hover paths are rebuilt under /SitePath/Images, whatever folder the original
            // URL used. Example: SitePath "app" with "/x/logout.gif" gives
            // "/app/Images/logout_survol.gif" on hover and "/app/Images/logout.gif" on leave.
            lngStatus.Attributes.Add("onmouseover", "this.src='/" + HttpContext.Current.Session["SitePath"] + "/Images" + strInPath + "';");
            lngStatus.Attributes.Add("onmouseout", "this.src='/" + HttpContext.Current.Session["SitePath"] + "/Images" + strOutPath + "';");
        }

        #endregion

        #region " EVENT "

        /// <summary>
        /// Evenement du clique sur le bouton retour à la page d'accueil.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Closes the browser window through client script; nothing is saved or gathered.
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }

        /// <summary>
        /// Sauvegarde du formulaire.
        /// </summary>
        private void FormDataSave()
        {
            Objects.Projects.FollowUp studFollowup = new Objects.Projects.FollowUp();
            // The follow-up of the selected form with status "00" supplies the date used to look
            // up the care responsibility.
            studFollowup = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture);

            Objects.Projects.PatientResponsibilitie studPatientResp = new Objects.Projects.PatientResponsibilitie();
            // Looks up the responsibility whose period covers that follow-up date
            // ("BetweenPeriod"). An empty ResponsibilitieKey on the result means no care was found
            // for that date.
            studPatientResp = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, PatientCode, studFollowup.FollowupDate, Profile.Culture);

            // Pulls the answers from all area controls into the session header. The visit type
            // from DrpType is then copied in, and the header is saved with the Closed header type,
            // whereas validation saves with Opened.
            FillFormDataHeader();
            ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).VisiteTypeCode = DrpType.SelectedValue;
            ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDataHeaderSave(Objects.Projects.FormDataHeader.EnumDataHeaderType.Closed);

            // Recolours the screen and resets the buttons from the header state after the save.
            SetColorToPanel();
            // Calls DeleteRetainedAssocietedTreatment on the session header; both save and
            // validation do this.
            UpdateTreatmentAssociated();

            // Asks the browser to reload the page. That is a fresh, non-postback load, so
            // Page_Load re-reads the query string if IsFirstLoad is still true, or refreshes the
            // opener if a validate action cleared it.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.location=window.location;"));

            // The save has already happened; a missing responsibility only triggers an alert, with
            // "#1" replaced by the visit label and "#2" by the follow-up date label.
            if (string.IsNullOrEmpty(studPatientResp.ResponsibilitieKey))
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.LblInvalidCareForFupDate.Replace("#1", DrpQcm.SelectedItem.Text).Replace("#2", studFollowup.FollowupDateLabel));
            }
        }

        /// <summary>
        /// On save btn click (javascript HTTP).
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // Saves only when the selected visit type is not "NEW" and every context code, plus
            // the selected form, is non-empty. Otherwise the click does nothing and shows no
            // message.
            if ((DrpType.SelectedValue != "NEW") && (ProjectCode != "") && (DrpQcm.SelectedValue != "") && (PatientCode != "") && (ActionCode != "") && (SourceKey != "") && (DestinationKey != ""))
            {
                FormDataSave();
            }
        }

        /// <summary>
        /// Evenement du remplissage de l'entête de donnée (global de la visite).
        /// </summary>
        public void FillFormDataHeader()
        {
            // Counterpart of BinData: for the same areas, found by AreaRank within the same
            // bounds, it calls GetQuestionList on each area control. Without a docking manager,
            // nothing is gathered.
            if (RDM != null)
            {
                for (int i = 0; i < ((List<FormArea>)Session["FormDataHeader"]).Count && i < RDM.DockableObjects.Count; i++)
                {
                    Modules_Projects_Controls_Formulaire_Area area = new Modules_Projects_Controls_Formulaire_Area();
                    area = (Modules_Projects_Controls_Formulaire_Area)GetObject(((List<FormArea>)Session["FormDataHeader"])[i].AreaRank.ToString()).FindControl("Area" + ((List<FormArea>)Session["FormDataHeader"])[i].AreaRank.ToString());
                    // GetQuestionList is the read-back step that matches SetQuestionList in
                    // BinData. Saving, validation, the popups and the area commands all call this
                    // method first.
                    area.GetQuestionList();
                }
            }
        }

        /// <summary>
        /// Evenement du clique sur le bouton replier l'affichage.
        /// </summary>
        protected void ImgBtnCollapse_Click(object sender, ImageClickEventArgs e)
        {
            // Hides the mobile header panel and sets the height of the client element "div1" by
            // script. ImgBtnExpand_Click reverses both, so only one of the two buttons is visible
            // at a time.
            PnlMobileHeader.Visible = false;
            Anthem.Manager.AddScriptForClientSideEval(string.Format("document.getElementById('div1').style.height = '602';"));
            PnlMobileHeader.UpdateAfterCallBack = true;
            ImgBtnCollapse.Visible = false;
            ImgBtnExpand.Visible = true;
            ImgBtnExpand.UpdateAfterCallBack = true;
            ImgBtnCollapse.UpdateAfterCallBack = true;
            // Re-run so the status colours and button states are sent again with this callback.
            SetColorToPanel();
        }

        /// <summary>
        /// Evenement du clique sur le bouton montrer le détail.
        /// </summary>
        protected void ImgBtnExpand_Click(object sender, ImageClickEventArgs e)
        {
            // Reverse of ImgBtnCollapse_Click, with its own height for "div1".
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
        /// Validation de la visite.
        /// </summary>
        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
            // Cleared before the guard, so even a refused click makes the next fresh load refresh
            // the opener instead of re-reading the query string.
            Session["IsFirstLoad"] = false;
            // Same guard as ImgBtnSave_Click.
            if ((DrpType.SelectedValue != "NEW") && (ProjectCode != "") && (DrpQcm.SelectedValue != "") && (PatientCode != "") && (ActionCode != "") && (SourceKey != "") && (DestinationKey != ""))
            {
                Objects.Projects.FollowUp studFollowup = new Objects.Projects.FollowUp();
                studFollowup = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture);

                Objects.Projects.PatientResponsibilitie studPatientResp = new Objects.Projects.PatientResponsibilitie();
                studPatientResp = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, PatientCode, studFollowup.FollowupDate, Profile.Culture);

                // When a responsibility covers the follow-up date, validation needs confirmation:
                // MessageManager.Confirm receives a delegate to FormDataValidate, with "#1" in the
                // message replaced by the visit label. Without one, the visit is only saved, and
                // FormDataSave then shows the missing-care alert because its own lookup is empty
                // too.
                if (!string.IsNullOrEmpty(studPatientResp.ResponsibilitieKey))
                {
                    BLL.Delegate dlgMaFonction = new BLL.Delegate(FormDataValidate);
                    BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmFormDataValidate.Replace("#1", DrpQcm.SelectedItem.Text), dlgMaFonction);
                }
                else
                {
                    FormDataSave();
                }
            }
        }

        /// <summary>
        /// Validation de la visite.
        /// </summary>
        private void FormDataValidate()
        {
            Objects.Projects.FollowUp studFollowup = new Objects.Projects.FollowUp();
            // Called through a delegate, this method has no access to the click handler's locals,
            // so the follow-up and the responsibility are looked up again.
            studFollowup = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture);

            Objects.Projects.PatientResponsibilitie studPatientResp = new Objects.Projects.PatientResponsibilitie();
            // The responsibility's DoctorKey is passed to CalculQuotas below.
            studPatientResp = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, PatientCode, studFollowup.FollowupDate, Profile.Culture);

            // Answers are gathered before they are checked, because CheckAnswers reads the session
            // header.
            FillFormDataHeader();
            // Stops here, before anything is saved, when a required question listed by
            // CheckAnswers lacks an answer; CheckAnswers has already shown the list and cleared
            // IsFormLoaded. Otherwise the visit type is copied in and the header is saved with the
            // Opened header type.
            if (!CheckAnswers())
                return;
            ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).VisiteTypeCode = DrpType.SelectedValue;
            ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDataHeaderSave(Objects.Projects.FormDataHeader.EnumDataHeaderType.Opened);

            // For projects with balanced arms, the follow-up's EchantillonFlagCode is set to "0"
            // and written back. Quotas are then recalculated with code "01", and a task keyed
            // "ProjectCode|PatientCode|FormCode" is inserted; for example, project "P1", patient
            // "42" and form "F3" give "P1|42|F3".
            if (((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).ProjectProportionningType == Objects.Projects.FormDataHeader.EnumProjectProportionningType.BalancedArms)
            {
                studFollowup.EchantillonFlagCode = "0";
                BLL.ProjectManager.FollowUpUpdate("Update", studFollowup);
            }

            ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).CalculQuotas("01", studPatientResp.DoctorKey, Profile.Culture);

            //Ajout de la tache du point d'entrée
            Objects.Commun.Commun.TasksInsert(ProjectCode, "01", "01", ProjectCode + "|" + PatientCode + "|"
                                                                                + DrpQcm.SelectedValue);

            // Stamps the follow-up with the current user as its source.
            UpdateFollowUpExecute();
            UpdateTreatmentAssociated();
            // Reloads the stored header, then rewrites the header labels and rebinds the areas so
            // the page shows the validated state. If IsFormLoaded was cleared earlier, this call
            // only re-arms it, and the session header is kept.
            InitializeSessionList();
            FillHeader();
            BinData();

            // Evaluates the data-binding expressions of the whole control.
            DataBind();
            SetColorToPanel();
            // Runs last, so it reads FormDate from the session header as it stands after the
            // reload.
            UpdateInfoEndPRogramm();
        }

        /// <summary>
        /// Update de la la date de fin du patient
        /// </summary>
        private void UpdateInfoEndPRogramm()
        {
            Objects.Projects.ActionBelvonia studFirstAction = new Objects.Projects.ActionBelvonia();
            // Action returned by the "MaxFormCode" lookup; its FormCode is tested below.
            studFirstAction = BLL.ProjectManager.ActionGet("MaxFormCode", ProjectCode, "", Profile.Culture);

            // Ends the patient's programme only when the "OpenedVisite" check returns false and
            // FollowUpGet finds a status "00" follow-up for that form for the patient, which it
            // signals with a non-empty FormCode.
            if (!BLL.ProjectManager.FollowUpsCount("OpenedVisite", ProjectCode, PatientCode, DateTime.Now, DateTime.Now)
                && !string.IsNullOrEmpty(BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, studFirstAction.FormCode, PatientCode, "00", Profile.Culture).FormCode))
            {
                Objects.Projects.Patient studPatient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);
                // The end date is the visit's form date, not today. The status becomes "ENDED",
                // the end flag "1" and the activity flag "0".
                studPatient.DateEndOfProgramm = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDate;
                studPatient.EndOfProgrammFlagCode = "1";
                studPatient.StatusCode = "ENDED";
                studPatient.ActivityFlagCode = "0";
                studPatient.ModifiedDate = DateTime.Now;
                studPatient.LastUpdate = DateTime.Now;
                studPatient.ModifiedBy = Page.User.Identity.Name;
                BLL.ProjectManager.PatientUpdate("Update", studPatient);

                // The responsibility active today is deactivated as well.
                Objects.Projects.PatientResponsibilitie studResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("Active", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);
                studResponsibilitie.ActivityFlagCode = "0";
                BLL.ProjectManager.PatientResponsibilitieUpdate("Update", studResponsibilitie);

                // Records an automatic patient event with code "13", dated at the programme end
                // and keyed "ProjectCode|PatientCode".
                BLL.ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "13", "", "", "5", studPatient.PatientCode, ProjectCode + "|" + studPatient.PatientCode, "", Page.User.Identity.Name, studPatient.DateEndOfProgramm);
            }
        }

        /// <summary>
        /// fonction executé lors du click à la première visite
        /// </summary>
        protected void ImgBtnFirstForm_OnClick(object sender, ImageClickEventArgs e)
        {
            // Jumps to the initial visit.
            CurrentOrCurrentForm("V0");
        }

        /// <summary>
        /// fonction executé lors du click à la visite courante
        /// </summary>
        protected void ImgBtnCurrentForm_OnClick(object sender, ImageClickEventArgs e)
        {
            // Jumps to the current visit.
            CurrentOrCurrentForm("FUP");
        }

        /// <summary>
        /// fonction executé lors du click à la visite courante ou la visite initiale
        /// </summary>
        /// <param name="mode">"V0" pour la visite initiale, "FUP" pour la visite courante</param>
        private void CurrentOrCurrentForm(string mode)
        {
            // Any mode other than "FUP" selects the header's IinitialFup, and "FUP" selects its
            // CurrentFup. Either is applied only when DrpQcm contains that form; otherwise the
            // selection stays and the same form is reloaded.
            if (mode != "FUP")
            {
                if (DrpQcm.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).IinitialFup) != null)
                {
                    DrpQcm.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).IinitialFup;
                }
            }
            else
            {
                if (mode != "V0")
                {
                    if (DrpQcm.Items.FindByValue(((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).CurrentFup) != null)
                    {
                        DrpQcm.SelectedValue = ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).CurrentFup;
                    }
                }
            }

            // FormCode is synced to the list before the reload, which reads the selection.
            FormCode = DrpQcm.SelectedValue;
            DrpQcm.UpdateAfterCallBack = true;
            // Reloads the header, rebinds the areas and repaints, the same steps a visit change
            // uses.
            InitializeSessionList();
            FillHeader();
            BinData();
            SetColorToPanel();
        }

        /// <summary>
        /// Décalage de la visite.
        /// </summary>
        protected void ImgBtnDecaler_OnClick(object sender, ImageClickEventArgs e)
        {
            // Answers are gathered and IsFormLoaded is cleared before the shift popup opens. The
            // next InitializeSessionList then keeps the session header with those answers instead
            // of reloading it.
            FillFormDataHeader();
            Session["IsFormLoaded"] = false;
            // The follow-up code sent to the popup is ActionCode|PatientCode|00, for example
            // "A7|42|00". It is URL-encoded, so each "|" travels percent-encoded.
            string strFollowupCode = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture).ActionCode + "|" + PatientCode + "|00";
            // The popup window is named, so a second click reuses the same window; the client
            // variable gobjWin receives its handle.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Projects/WebUI/FollowUpShiftFromCallCenter.aspx?FollowupCode=" + HttpUtility.UrlEncode(strFollowupCode) + "&ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "\",'FollowUpsManagmentShift','left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }

        /// <summary>
        /// Evenement du clique sur le bouton rectification des quotas.
        /// </summary>
        protected void ImgBtnQuotasPatient_Click(object sender, ImageClickEventArgs e)
        {
            // Gathers answers, then opens the quota correction popup for the selected form with
            // Mode=FollowUp. Unlike the shift action, it leaves IsFormLoaded set.
            FillFormDataHeader();
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Projects/WebUI/PatientRectifQuotas.aspx?Mode=FollowUp&ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode) + "&FormCode=" + HttpUtility.UrlEncode(DrpQcm.SelectedValue) + "\",'PatientEdit','left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }

        /// <summary>
        /// Validation rapide de la visite
        /// </summary>
        protected void ImgProject_OnClick(object sender, ImageClickEventArgs e)
        {
            // Quick validation from the project logo. Like ImgBtnValidate_Click it clears
            // IsFirstLoad, but its guard does not exclude the "NEW" visit type, and it asks for
            // confirmation without first looking up a responsibility.
            Session["IsFirstLoad"] = false;
            if ((ProjectCode != "") && (DrpQcm.SelectedValue != "") && (PatientCode != "") && (ActionCode != "") && (SourceKey != "") && (DestinationKey != ""))
            {
                BLL.Delegate dlgMaFonction = new BLL.Delegate(FormDataValidate);
                BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmFormDataValidate.Replace("#1", DrpQcm.SelectedItem.Text), dlgMaFonction);
            }
            // Runs even when the guard fails, sending the current colours and button states again.
            SetColorToPanel();
        }

        /// <summary>
        /// on change du type de visite
        /// </summary>
        protected void DrpType_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Choosing "NEW" gathers answers, sets KeyWord to "VISITETYPE", opens the referential
            // popup and clears IsFormLoaded. VisiteTypeCode is not changed in that case, so
            // FillDrpType later reselects the previous type. Any other value is stored as
            // VisiteTypeCode.
            switch (DrpType.SelectedValue)
            {
                case "NEW":
                    FillFormDataHeader();
                    KeyWord = "VISITETYPE";
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Commun/WebUI/ReferencielNew.aspx\",'AddReferenciel','left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                    Session["IsFormLoaded"] = false;
                    break;
                default:
                    VisiteTypeCode = DrpType.SelectedValue;
                    break;
            }
        }

        /// <summary>
        /// on change du questionnaire à remplire
        /// </summary>
        protected void DrpQcm_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A new form changes the whole context: FormCode and ActionCode are taken from the
            // chosen form's follow-up. The header is then reloaded, the areas rebound, and the
            // header labels and colours rewritten.
            FormCode = DrpQcm.SelectedValue;
            ActionCode = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture).ActionCode;
            InitializeSessionList();
            BinData();
            FillHeader();
            SetColorToPanel();
        }

        /// <summary>
        /// Evenement de la sauvegarde du formulaire.
        /// </summary>
        private void UpdateTreatmentAssociated()
        {
            ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).DeleteRetainedAssocietedTreatment();
        }

        /// <summary>
        /// Evenement de la sauvegarde du formulaire.
        /// </summary>
        private void UpdateFollowUpExecute()
        {
            Objects.Users.User studUser = new Objects.Users.User();
            // The signed-in user's intervening key and name become the follow-up's source.
            studUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);

            Objects.Projects.FollowUp studFollowup = new Objects.Projects.FollowUp();
            // Uses the FormCode property, which the list handlers keep equal to DrpQcm's
            // selection.
            studFollowup = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, FormCode, PatientCode, "00", Profile.Culture);
            studFollowup.SourceKey = studUser.InterveningKey;
            studFollowup.SourceInformation = studUser.InterveningName;
            studFollowup.CreatedBy = Page.User.Identity.Name;
            studFollowup.ModifiedBy = Page.User.Identity.Name;
            // The created and modified stamps are both set to the current time.
            studFollowup.CreatedDate = DateTime.Now;
            studFollowup.ModifiedDate = DateTime.Now;
            studFollowup.LastUpdate = DateTime.Now;
            // Written with the "SendTo" update mode.
            BLL.ProjectManager.FollowUpUpdate("SendTo", studFollowup);
        }

        /// <summary>
        /// Evenement du clique sur le bouton rechercher (multi-critères).
        /// </summary>
        protected void ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand(object sender, CommandEventArgs e)
        {
            // Raised by an area control; gathers answers from all areas into the session header.
            FillFormDataHeader();
        }

        /// <summary>
        /// Vérifie si toutes les questions obligatoires ont été répondues
        /// </summary>
        /// <returns>True si les réponses sont ok</returns>
        private bool CheckAnswers()
        {
            // The as-cast yields null when the session header is missing or is not a
            // FormDataHeader. The check then passes with no questions listed.
            Objects.Projects.FormDataHeader studDataheader = Session["FormDataHeader"] as Objects.Projects.FormDataHeader;
            // HTML message: a bold heading, then one list item per missing question.
            System.Text.StringBuilder builder = new System.Text.StringBuilder("<strong>Vous devez répondre aux questions obligatoires suivantes :<br /></strong><ul>");
            int n = 0;
            if (studDataheader != null)
            {
                foreach (Objects.Projects.FormArea area in studDataheader)
                {
                    foreach (Objects.Projects.FormDataDetail detail in area)
                    {
                        // A question counts as missing when RequiredResponseCode is "1",
                        // QuestionVisibilityCode is "0" and IsRetained returns false. Required
                        // questions with any other visibility code never block validation.
                        if (detail.RequiredResponseCode == "1" && !detail.IsRetained() && detail.QuestionVisibilityCode == "0")
                        {
                            // Question labels go into the HTML as they are.
                            builder.Append(string.Format("<li>{0}</li>", detail.QuestionLabel));
                            n++;
                        }
                    }
                }
            }
            builder.Append("</ul>");
            // On failure, IsFormLoaded is cleared so the next InitializeSessionList keeps the
            // typed answers. The alert's second argument grows by 20 per missing question: 3
            // missing give 3 × 20 + 200 = 260, with 500 as the third argument.
            if (n > 0)
            {
                Session["IsFormLoaded"] = false;
                BLL.MessageManager.AlertMsg(builder.ToString(), n * 20 + 200, 500);
                return false;
            }
            else
                return true;
        }

        /// <summary>
        /// Evenement du clique sur le bouton modif patient.
        /// </summary>
        protected void Editing_Click(object sender, ImageClickEventArgs e)
        {
            // Opens the patient edit popup with URL-encoded project and patient codes; no answers
            // are gathered first.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Projects/WebUI/EditPatientFromCallCenter.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode) + "\",'EditPatientFromCallCenter','left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            return;
        }

        /// <summary>
        /// Evenement du clique sur les checkbox.
        /// </summary>
        protected void ExtendCheckBox_ExtendCheckBoxCommand(object sender, CommandEventArgs e)
        {
            // Raised by an area's checkbox list; keeps the session header in step with the
            // controls.
            FillFormDataHeader();
        }

        #endregion
    }
}
