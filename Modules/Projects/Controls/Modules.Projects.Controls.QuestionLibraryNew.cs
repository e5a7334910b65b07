/*
 * Builds one new question: the question and its choices live in session as QuestionData, and a
 * second session list, QuestionDataTmp, holds search results shown in GVResults until the user
 * copies the ticked rows into the question. Page_Load fills the lists and positions the panels on
 * the first request only, then runs BindData on every request. BindData copies the form fields
 * into QuestionData and hands a one-question list to the Area1 preview control inside
 * RadDockableObject0. Event handlers first change QuestionData or QuestionDataTmp, then call
 * FillLstChoice to rebuild lstChoice in the same order and BindData to refresh the preview.
 * ImgBtnSave_Click reads the settings back from the preview areas, allocates a question code and
 * inserts the question.
 */
namespace Modules.Projects.Controls {
    using System;
    using System.Configuration;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Collections.Generic;
    using Anthem;
    using Objects.Projects;
    using AnthemExtensions;
    
    
    /// <summary>
    /// Most handlers run as Anthem callbacks, where a control is sent back to the browser only if
    /// its UpdateAfterCallBack is set, which is why nearly every change of visibility, text or
    /// selection below is followed by one.
    /// </summary>
    public class Modules_Projects_Controls_QuestionLibraryNew : System.Web.UI.UserControl {
        
        /// <summary>
        /// Its DockableObjects are searched at save and at default-value save for a child named
        /// Area1, so every preview area must use that id to be read back.
        /// </summary>
        protected Telerik.WebControls.RadDockingManager RDM;

        protected Anthem.ImageButton ImgBtnSave;

        protected Anthem.ImageButton ImgBtnCancel;

        /// <summary>
        /// Values 1, 2 and 3 decide which editing tools PositinnerTxtRequest shows; with 2,
        /// TxtRequest and its execute button replace manual entry and DrpResponseType is locked.
        /// </summary>
        protected Anthem.RadioButtonList RbtQuestionNature;

        protected System.Web.UI.WebControls.Panel PanelEditMenu;
        
        protected System.Web.UI.WebControls.Label LblQuestionLabel;
        
        protected Anthem.TextBox TxtQuestionLabel;
        
        protected System.Web.UI.WebControls.Label LblProject;
        
        protected System.Web.UI.WebControls.DropDownList DrpProject;
        
        protected System.Web.UI.WebControls.Label LblAssociatedTreatment;
        
        protected Anthem.DropDownList DrpAssociatedTreatment;
        
        protected System.Web.UI.WebControls.Label LblResponseType;
        
        /// <summary>
        /// Its value, one of the codes 1 to 8, drives most visibility in PositinnerPnlChoice,
        /// BindData and VisibleSettingValue; 5 is the only type that shows the choice-list panel,
        /// and 8 loads its choices from the session list MulticriteriaSearchResultList.
        /// </summary>
        protected Anthem.DropDownList DrpResponseType;
        
        protected Anthem.CheckBox ChkSelected;
        
        protected Anthem.CheckBox ChkRequired;

        protected Anthem.Label LblQuestionDisposition;

        /// <summary>
        /// Dispositions 2, 3 and 4 use TxtDisplayedResponseNumber; disposition 1 together with
        /// response type 5 switches the preview from orientation to line-return layout.
        /// </summary>
        protected Anthem.DropDownList DrpQuestionDisposition;

        protected Anthem.TextBox TxtDisplayedResponseNumber;

        protected Anthem.ImageButton ImgBtnDelete;
        
        protected Anthem.ImageButton ImgBtnHaut;
        
        protected Anthem.ImageButton ImgBtnBas;

        protected Anthem.Label LblRequest;

        protected Anthem.TextBox TxtRequest;

        protected Anthem.ImageButton ImgBtnExecuteRequest;

        protected Anthem.ImageButton ImgBtnSortAsc;

        protected Anthem.ImageButton ImgBtnSortDesc;

        protected Anthem.ImageButton ImgBtnUpper;

        protected Anthem.ImageButton ImgBtnLower;

        protected Anthem.ImageButton ImgBtnUpperFirst;

        protected Anthem.Panel PnlTools;

        /// <summary>
        /// Items are built from QuestionData by FillLstChoice, so item i stands for
        /// QuestionData[i]; the move, rename and case handlers index QuestionData by list position
        /// and depend on this.
        /// </summary>
        protected Anthem.ListBox lstChoice;

        protected Anthem.TextBox TxtNewChoice;

        protected Anthem.ImageButton ImgBtnSaveNewChoice;

        protected Anthem.ImageButton ImgBtnKeyWordSearch;

        protected Anthem.ImageButton ImgBtnFreeSearch;

        protected Anthem.Panel PnlLstChoices;
        
        protected Anthem.DropDownList DrpKeyWord;

        protected Anthem.TextBox TxtFreeSearch;

        /// <summary>
        /// Bound to QuestionDataTmp, so a row index is also the position of that result in
        /// QuestionDataTmp.
        /// </summary>
        protected AnthemExtensions.GridView GVResults;

        protected Anthem.ImageButton ImgBtnExecuteFreeSearch;

        protected Anthem.ImageButton ImgBtnSaveSerachKeyWord;

        protected Anthem.ImageButton ImgBtnCancelSerachKeyWord;
        
        protected Anthem.Panel PnlSearch;
        
        protected Anthem.Panel PnlQuestionChoice;
        
        /// <summary>
        /// Hosts the choice-settings controls (PnlSettingData, PnlSetting, ChkPrecision,
        /// TxtPrecisionLabel, the two analysis-link lists and LblSelectedChoice), all reached by
        /// FindControl with these exact ids, so the markup ids must match.
        /// </summary>
        protected Telerik.WebControls.RadDockableObject RadDockableObject1;
        
        /// <summary>
        /// Hosts the Area1 preview control, the layout radio lists RbtOrientation, RbtReturnToLigne
        /// and RbtTitleVisibility, and the default-value buttons.
        /// </summary>
        protected Telerik.WebControls.RadDockableObject RadDockableObject0;
        
        protected Telerik.WebControls.RadDockingZone RadDockingZone0;
        
        protected Anthem.Panel PnlQuestionView;

        protected Anthem.ImageButton ImgBtnAdvancedSetting;

        protected Anthem.Panel PnlDetail;
        
        /// <summary>
        /// Typed access to the current user's profile; Culture picks the language of the filled
        /// lists and Theme is passed to the styling helpers.
        /// </summary>
        protected ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }

        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        /// <summary>
        /// Reading never yields null: when the session key is empty a new Question is stored and
        /// returned, so callers can Clear or Add at once. The object stays in session between
        /// callbacks, so whatever is not cleared carries over into later requests.
        /// </summary>
        public Objects.Projects.Question QuestionData {
            get {
                if (Session["QuestionDataNew"] != null) {
                    return (Objects.Projects.Question)Session["QuestionDataNew"];
                }
                else {
                    Session["QuestionDataNew"] = new Objects.Projects.Question();
                    return (Objects.Projects.Question)Session["QuestionDataNew"];
                }
            }
            set {
                Session["QuestionDataNew"] = value;
            }
        }

        /// <summary>
        /// Same lazy session pattern as QuestionData under its own key; it holds keyword,
        /// free-query and sorted results for GVResults and is emptied whenever the search panel
        /// closes or PositinnerPnlChoice runs.
        /// </summary>
        public Objects.Projects.Question QuestionDataTmp {
            get {
                if (Session["QuestionDataNewTmp"] != null) {
                    return (Objects.Projects.Question)Session["QuestionDataNewTmp"];
                }
                else {
                    Session["QuestionDataNewTmp"] = new Objects.Projects.Question();
                    return (Objects.Projects.Question)Session["QuestionDataNewTmp"];
                }
            }
            set {
                Session["QuestionDataNewTmp"] = value;
            }
        }

        /// <summary>
        /// Last response type picked in DrpResponseType_SelectedIndexChanged; FillDrps selects it
        /// again on a first load and falls back to 5 when it is empty or not in the list.
        /// </summary>
        public string ResponseType {
            get {
                if (Session["N_ResponseType"] != null) {
                    return Session["N_ResponseType"].ToString();
                }
                else {
                    return "";
                }
            }
            set {
                Session["N_ResponseType"] = value;
            }
        }

        /// <summary>
        /// Code of the last saved question, set in ImgBtnSave_Click from QuestionAllocCode;
        /// BindData and AddChoiceToTempList stamp it on the question and its first choice, and it
        /// stays set after the save until the next save replaces it.
        /// </summary>
        public string QuestionCode {
            get {
                if (Session["N_QuestionCode"] != null) {
                    return Session["N_QuestionCode"].ToString();
                }
                else {
                    return "";
                }
            }
            set {
                Session["N_QuestionCode"] = value;
            }
        }

        #region Events

        /// <summary>
        /// Hover effects are added on every request, the block below runs only on the first one,
        /// and the closing BindData runs on every request; handlers, which run after Page_Load,
        /// call BindData again so the preview shows their changes.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            //Ajouter des effects à touts les controls
            AddSabierToControls();
            if (!this.Page.IsPostBack) {
                // Blocks further keystrokes in the browser once the request text reaches 250
                // characters.
                TxtRequest.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                // The two scripts use different keys because ASP.NET registers only one startup
                // script per type and key pair; each docking panel gets EnableCommand with its own
                // client id.
                string scriptblock = "<Script> EnableCommand('" + RadDockableObject0.ClientID + "')</Script>;";
                Page.ClientScript.RegisterStartupScript(typeof(System.Web.UI.UserControl), "scriptnew0", scriptblock);
                string scriptblock1 = "<Script> EnableCommand('" + RadDockableObject1.ClientID + "')</Script>;";
                Page.ClientScript.RegisterStartupScript(typeof(System.Web.UI.UserControl), "scriptnew1", scriptblock1);

                // Drops any choices left in session by an earlier use before the lists are filled.
                QuestionData.Clear();
                Objects.Commun.Commun.TextBoxNumerique(TxtDisplayedResponseNumber);
                //Fill toutes drps nécessaires et initialiser les listes chainées
                FillDrpProject();
                // Must run before PositinnerPnlChoice and the branch below, since it restores
                // DrpResponseType from session or defaults it to 5.
                FillDrps();
                //Positinner le pnl choice suivant le type de reponse selectionné
                PositinnerPnlChoice();
                //Positinner le txtreauest
                PositinnerTxtRequest();
                // Type 8 takes its choices from the session result list, every other type except 5
                // starts with one blank choice, and type 5 starts with an empty list that the user
                // fills.
                if (DrpResponseType.SelectedValue == "8") {
                    QuestionData.Clear();
                    Objects.Commun.Commun.DataTransforme((List<Objects.Projects.MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"], QuestionData);
                }
                else
                    if (DrpResponseType.SelectedValue != "5") {
                        //add to QuestionData
                        AddChoiceToTempList();
                    }
                //Remplir la lb contenant la liste des choix
                FillLstChoice();
                //Initialisation de la globalisation
                InitializationGlobalisation();
                //Settinner le focus
                TxtQuestionLabel.Focus();
                //Sign les controle du menu RDM
                Objects.Commun.Commun.SetSginToRDM(RDM, Profile.Theme);
            }
            //Executer le Bind des composants de l'page
            BindData();
        }

        /// <summary>
        /// Shows the tools that fit the selected question nature. Nature 1 gives manual entry and
        /// the search buttons, nature 2 the request box with the response type locked, and nature 3
        /// hides entry, request and search controls but leaves PnlTools, the move buttons and
        /// ImgBtnExecuteRequest as they were. Any other value changes nothing, yet all the listed
        /// controls are still sent back after the callback.
        /// </summary>
        private void PositinnerTxtRequest() {
            switch (RbtQuestionNature.SelectedValue) {
                case "1": {
                        PnlTools.Visible = true;
                        ImgBtnKeyWordSearch.Visible = true;
                        ImgBtnFreeSearch.Visible = true;
                        ImgBtnDelete.Visible = true;
                        // Switching to manual entry empties any half-typed choice.
                        TxtNewChoice.Text = "";
                        TxtNewChoice.Visible = true;
                        ImgBtnSaveNewChoice.Visible = true;
                        ImgBtnHaut.Visible = true;
                        ImgBtnBas.Visible = true;
                        TxtRequest.Visible = false;
                        DrpResponseType.Enabled = true;
                        LblRequest.Visible = false;
                        ImgBtnExecuteRequest.Visible = false;
                        break;
                    }
                case "2": {
                        ImgBtnExecuteRequest.Visible = true;
                        PnlTools.Visible = false;
                        ImgBtnDelete.Visible = false;
                        TxtNewChoice.Visible = false;
                        ImgBtnSaveNewChoice.Visible = false;
                        ImgBtnHaut.Visible = false;
                        ImgBtnBas.Visible = false;
                        TxtRequest.Visible = true;
                        LblRequest.Visible = true;
                        // Request-driven choices keep the response type fixed;
                        // RbtQuestionNature_SelectedIndexChanged also forces it to 5.
                        DrpResponseType.Enabled = false;
                        ImgBtnKeyWordSearch.Visible = false;
                        ImgBtnFreeSearch.Visible = false;
                        break;
                    }
                case "3": {
                        ImgBtnDelete.Visible = false;
                        TxtNewChoice.Visible = false;
                        ImgBtnSaveNewChoice.Visible = false;
                        TxtRequest.Visible = false;
                        LblRequest.Visible = false;
                        DrpResponseType.Enabled = true;
                        ImgBtnKeyWordSearch.Visible = false;
                        ImgBtnFreeSearch.Visible = false;
                        break;
                    }
            }
            ImgBtnExecuteRequest.UpdateAfterCallBack = true;
            ImgBtnKeyWordSearch.UpdateAfterCallBack = true;
            ImgBtnFreeSearch.UpdateAfterCallBack = true;
            ImgBtnDelete.UpdateAfterCallBack = true;
            TxtNewChoice.UpdateAfterCallBack = true;
            ImgBtnSaveNewChoice.UpdateAfterCallBack = true;
            ImgBtnHaut.UpdateAfterCallBack = true;
            ImgBtnBas.UpdateAfterCallBack = true;
            TxtRequest.UpdateAfterCallBack = true;
            DrpResponseType.UpdateAfterCallBack = true;
            LblRequest.UpdateAfterCallBack = true;
            PnlTools.UpdateAfterCallBack = true;
        }

        //Ajoute des effects de survol aux controles
        private void AddSabierToControls() {
            // Buttons inside the docking panels have no field of their own, so they are looked up
            // by id in their panel.
            Objects.Commun.Commun.AddSurvol((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnCancelDefaultValue"));
            Objects.Commun.Commun.AddSurvol((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnSaveDefaultValue"));
            Objects.Commun.Commun.AddSurvol(ImgBtnCancelSerachKeyWord);
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveSerachKeyWord);
            Objects.Commun.Commun.AddSurvol(ImgBtnKeyWordSearch);
            Objects.Commun.Commun.AddSurvol(ImgBtnFreeSearch);
            Objects.Commun.Commun.AddSurvol(ImgBtnExecuteRequest);
            Objects.Commun.Commun.AddSurvol(ImgBtnExecuteFreeSearch);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol((Anthem.ImageButton)RadDockableObject1.FindControl("ImgBtnAdvancedSettinCancel"));
            Objects.Commun.Commun.AddSurvol((Anthem.ImageButton)RadDockableObject1.FindControl("ImgBtnAdvancedSettingSave"));
            Objects.Commun.Commun.AddSurvol(ImgBtnHaut);
            Objects.Commun.Commun.AddSurvol(ImgBtnBas);
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveNewChoice);
            Objects.Commun.Commun.AddSurvol(ImgBtnDelete);
        }

        /// <summary>
        /// Runs only on the first request, so the texts and tooltips set here must survive later
        /// callbacks through the controls' own state. The disposition texts are assigned by
        /// position, so DrpQuestionDisposition needs at least four items and RbtReturnToLigne two,
        /// in markup order; their values are left untouched.
        /// </summary>
        private void InitializationGlobalisation() {
            ImgBtnUpperFirst.ToolTip = Resources.Projects.LblMajFirst;
            ImgBtnLower.ToolTip = Resources.Projects.LblLower;
            ImgBtnUpper.ToolTip = Resources.Projects.LbUpper;
            ImgBtnSortDesc.ToolTip = Resources.Projects.LblSortDesc;
            ImgBtnSortAsc.ToolTip = Resources.Projects.LblSortAsc;
            ImgBtnSaveNewChoice.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ((Anthem.ImageButton)RadDockableObject1.FindControl("ImgBtnAdvancedSettinCancel")).ToolTip = Resources.Projects.LblCancelSetting;
            ((Anthem.ImageButton)RadDockableObject1.FindControl("ImgBtnAdvancedSettingSave")).ToolTip = Resources.Projects.LblSaveSetting;
            ((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnCancelDefaultValue")).ToolTip = Resources.Projects.LblCancelDefaultValue;
            ((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnSaveDefaultValue")).ToolTip = Resources.Projects.LblSaveDefaultValue;
            ImgBtnSaveSerachKeyWord.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancelSerachKeyWord.ToolTip = Resources.Commun.ImgBtnCancel;
            LblQuestionLabel.Text = Resources.Projects.LblQuestionLabel;
            LblProject.Text = Resources.Projects.LblProjet;
            LblAssociatedTreatment.Text = Resources.Projects.LblAssociatedTreatment;
            LblResponseType.Text = Resources.Projects.LblResponseDataType;
            LblResponseType.Text = Resources.Projects.LblResponseDataType;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnDelete.ToolTip = Resources.Commun.ImgBtnDelete;
            ImgBtnHaut.ToolTip = Resources.Commun.ImgBtnTop;
            ImgBtnBas.ToolTip = Resources.Commun.ImgBtnBottom;
            
            //Quelques affectations pour de simple textes non lié dans les drps
            DrpQuestionDisposition.Items[0].Text = Resources.Projects.LblDropDownList;
            DrpQuestionDisposition.Items[1].Text = Resources.Projects.LblRadioButton;
            DrpQuestionDisposition.Items[2].Text = Resources.Projects.LblChkMultiple;
            DrpQuestionDisposition.Items[3].Text = Resources.Projects.LblChkUnique;
            DrpQuestionDisposition.UpdateAfterCallBack = true;
            ImgBtnKeyWordSearch.ToolTip = Resources.Projects.LblKeyWordSearch;
            ImgBtnFreeSearch.ToolTip = Resources.Projects.LblFreeSearch;
            ImgBtnExecuteRequest.ToolTip = Resources.Projects.LblExecuteRequest;
            ImgBtnExecuteFreeSearch.ToolTip = Resources.Projects.LblExecuteRequest;
            RadDockableObject0.Text = Resources.Projects.LblViewer;
            RadDockableObject1.Text = Resources.Projects.LblSetting;
            ((Anthem.Label)this.RadDockableObject1.FindControl("LblPrecision")).Text = Resources.Projects.LblPrecision;
            ((Anthem.Label)this.RadDockableObject1.FindControl("LblAnalysisLinksInterractif")).Text = Resources.Projects.LblAnalysisLinksInterractif;
            ((Anthem.Label)this.RadDockableObject1.FindControl("LblAnalysisLinksAutomatic")).Text = Resources.Projects.LblAnalysisLinksAutomatic;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Items[0].Text = Resources.Projects.LblInLigne;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Items[1].Text = Resources.Projects.LblReturnToLigne;


        }

        /// <summary>
        /// Loads every project for the user's culture into DrpProject, with a blank entry of value
        /// 00 added before sorting; that 00 is what ProjectCode receives while the blank entry
        /// stays selected.
        /// </summary>
        private void FillDrpProject() {
            List<Objects.Projects.Project> oProjectsList = new List<Project>();
            oProjectsList = BLL.ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);
            DrpProject.Items.Clear();
            DrpProject.Items.Add(new ListItem("", "00"));
            foreach (Objects.Projects.Project oProject in oProjectsList) {
                DrpProject.Items.Add(new ListItem(oProject.ProjectLabel, oProject.ProjectCode));
            }
            Objects.Commun.Commun.SortDrp(DrpProject, true);
        }

        /// <summary>
        /// Fills every code list on the first request. The response type comes back from session
        /// when its value is in the list, else 5 when present, else the list keeps its own default.
        /// Orientation defaults to 2 and title visibility to 1, only when those values exist. The
        /// associated-treatment and both analysis-link lists each get a blank item of value 0
        /// before sorting, which matches the 0 that new choices carry as their analysis codes.
        /// </summary>
        private void FillDrps() {
            Objects.Commun.Commun.FillDrp("RESPONSETYPE", DrpResponseType, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpResponseType, true);
            if (DrpResponseType.Items.FindByValue(ResponseType) != null) {
                DrpResponseType.SelectedValue = ResponseType;
            }
            else
                if (DrpResponseType.Items.FindByValue("5") != null) {
                    DrpResponseType.SelectedValue = "5";
                }
            //Orientation
            Objects.Commun.Commun.FillRbt("ORIENTATION", "REFERENCE", ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")), Profile.Culture);
            if (((Anthem.RadioButtonList)this.RadDockableObject0.FindControl("RbtOrientation")).Items.FindByValue("2") != null) {
                ((Anthem.RadioButtonList)this.RadDockableObject0.FindControl("RbtOrientation")).SelectedValue = "2";
            }
            //TitleVisibility
            Objects.Commun.Commun.FillRbt("OUINON", "REFERENCE", ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtTitleVisibility")), Profile.Culture);
            if (((Anthem.RadioButtonList)this.RadDockableObject0.FindControl("RbtTitleVisibility")).Items.FindByValue("1") != null) {
                ((Anthem.RadioButtonList)this.RadDockableObject0.FindControl("RbtTitleVisibility")).SelectedValue = "1";
            }
            DrpResponseType.UpdateAfterCallBack = true;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtTitleVisibility")).UpdateAfterCallBack = true;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).UpdateAfterCallBack = true;
            //Fill du repositoire des recherches
            Objects.Commun.Commun.FillDrpReferenciel("REFERENCIEL", DrpKeyWord);
            Objects.Commun.Commun.SortDrp(DrpKeyWord, true);
            //Fill AssociatedTreatment
            Objects.Commun.Commun.FillDrp("ASSOCIATEDTREAT", DrpAssociatedTreatment, Profile.Culture);
            DrpAssociatedTreatment.Items.Add(new ListItem("", "0"));
            Objects.Commun.Commun.SortDrp(DrpAssociatedTreatment, true);
            DrpAssociatedTreatment.UpdateAfterCallBack = true;
            Objects.Commun.Commun.FillDrpReferenciel("REFERENCIEL", DrpKeyWord);
            Objects.Commun.Commun.SortDrp(DrpKeyWord, true);
            //Fill DrpInterractifLink
            Objects.Commun.Commun.FillDrp("INTERACTIFLINK", ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")), Profile.Culture);
            Objects.Commun.Commun.FillDrp("AUTOLINK", ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")), Profile.Culture);
            ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).Items.Add(new ListItem("", "0"));
            ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")).Items.Add(new ListItem("", "0"));
            Objects.Commun.Commun.SortDrp(((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")), true);
            Objects.Commun.Commun.SortDrp(((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")), true);
        }

        /// <summary>
        /// Clears and rebuilds lstChoice in QuestionData order, with ChoiceLabel as text and
        /// ChoiceCode as value; clearing the items also drops the selection, so callers that need
        /// it restore it afterwards.
        /// </summary>
        private void FillLstChoice() {
            lstChoice.Items.Clear();
            foreach (Objects.Projects.FormDataChoice oQuestionChoice in QuestionData) {
                lstChoice.Items.Add(new ListItem(oQuestionChoice.ChoiceLabel, oQuestionChoice.ChoiceCode));
            }
            lstChoice.UpdateAfterCallBack = true;
        }
        #endregion

        #region public functions
        //Fonction pour de bind des controles contenant les question
        private void BindData() {
            //Ajouter les control ajoutés dynamiquement dans le manager anthem pour les controls post back
            Anthem.Manager.Register(this.Page);
            // BindData copies the form into QuestionData and refreshes the preview and the
            // settings panels. It runs from Page_Load on every request and again from most
            // handlers, so it must stay repeatable: each run overwrites the same fields with the
            // current control values.
            List<Objects.Projects.Question> oQuestionsList = new List<Question>();
            // For types 5 and 8 the layout rule reads the codes QuestionData kept from the
            // previous run, since ResponseTypeCode and QuestionDispositionCode are refreshed
            // further down. Type 5 with disposition 1 uses the line-return list; every other case
            // here uses orientation, horizontal unless 1 is picked.
            if ((DrpResponseType.SelectedValue == "5") || (DrpResponseType.SelectedValue == "8")) {
                if ((QuestionData.ResponseTypeCode == "5") && (QuestionData.QuestionDispositionCode == "1")) {
                    QuestionData.P_ReturnChoiceToLigne = true;
                    if (((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).SelectedValue == "0")
                        QuestionData.P_ReturnChoiceToLigne = false;
                }
                else {
                    QuestionData.P_OrientationCode = Objects.Projects.Question.EnumExtendRepeatDirection.Horizontal;
                    if (((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).SelectedValue == "1")
                        QuestionData.P_OrientationCode = Objects.Projects.Question.EnumExtendRepeatDirection.Vertical;
                }
            }
            else {
                // All other types use only the line-return setting, and any value but 0 keeps line
                // returns on.
                QuestionData.P_ReturnChoiceToLigne = true;
                if (((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).SelectedValue == "0")
                    QuestionData.P_ReturnChoiceToLigne = false;
            }
            // The title shows unless RbtTitleVisibility is 0.
            QuestionData.P_ViewQuestionLabel = true;
            if (((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtTitleVisibility")).SelectedValue == "0")
                QuestionData.P_ViewQuestionLabel = false;
            // The preview holds a single question, so its id is fixed at 1.
            QuestionData.P_QuestionId = 1;
            QuestionData.QuestionCode = QuestionCode;
            QuestionData.QuestionLabel = TxtQuestionLabel.Text;
            QuestionData.QuestionNatureCode = RbtQuestionNature.SelectedValue;
            QuestionData.ResponseTypeCode = DrpResponseType.SelectedValue;
            QuestionData.ProjectCode = DrpProject.SelectedValue;
            if (ChkSelected.Checked) {
                QuestionData.SelectedCode = "1";
            }
            else {
                QuestionData.SelectedCode = "0";
            }
            if (ChkRequired.Checked) {
                QuestionData.RequiredResponseCode = "1";
            }
            else {
                QuestionData.RequiredResponseCode = "0";
            }
            // Questions built here never start with a default selection, and QuestionTypeCode is
            // set to 1 in this file.
            QuestionData.DefaultSelectedCode = "0";
            QuestionData.QuestionDispositionCode = DrpQuestionDisposition.SelectedValue;
            QuestionData.QuestionTypeCode = "1";
            QuestionData.DisplayedResponseNumber = GetDisplayedResponseNumber();
            QuestionData.QuestionRequest = TxtRequest.Text;
            // The preview gets a one-item list holding the session QuestionData; without an Area1
            // control in RadDockableObject0 nothing is previewed.
            oQuestionsList.Add(QuestionData);
            ASP.modules_projects_controls_questionlibrary_area_ascx uc_Layout1;
            uc_Layout1 = ((ASP.modules_projects_controls_questionlibrary_area_ascx)(RadDockableObject0.FindControl("Area1")));
            if (uc_Layout1 != null) {
                uc_Layout1.AreaData = oQuestionsList;
                uc_Layout1.SetQuestionList();
            }
            // For type 5 outside nature 2, the settings panel shows only while a choice is
            // selected in lstChoice. Type 8 or nature 2 hides it. Any other case keeps the current
            // visibility, which AddChoiceToTempList turns on for single-choice types.
            if ((DrpResponseType.SelectedValue == "5") && (RbtQuestionNature.SelectedValue != "2")) {
                if (!string.IsNullOrEmpty(this.lstChoice.SelectedValue)) {
                    ((Anthem.Panel)(RadDockableObject1.FindControl("PnlSettingData"))).Visible = true;
                }
                else {
                    ((Anthem.Panel)(RadDockableObject1.FindControl("PnlSettingData"))).Visible = false;
                }
            }
            else {
                if ((DrpResponseType.SelectedValue == "8") || (RbtQuestionNature.SelectedValue == "2")) {
                    //si le type de reponse associé est un formulaire
                    this.RadDockableObject1.FindControl("PnlSettingData").Visible = false;
                }
            }
            ((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).UpdateAfterCallBack = true;
            ((Anthem.ImageButton)(RadDockableObject0.FindControl("ImgBtnCancelDefaultValue"))).Visible = true;
            ((Anthem.ImageButton)(RadDockableObject0.FindControl("ImgBtnSaveDefaultValue"))).Visible = true;
            // Type 8 has no default values to save or cancel, so both buttons are hidden for it.
            if (DrpResponseType.SelectedValue == "8") {
                ((Anthem.ImageButton)(RadDockableObject0.FindControl("ImgBtnCancelDefaultValue"))).Visible = false;
                ((Anthem.ImageButton)(RadDockableObject0.FindControl("ImgBtnSaveDefaultValue"))).Visible = false;
            }
            ((Anthem.ImageButton)(RadDockableObject0.FindControl("ImgBtnCancelDefaultValue"))).UpdateAfterCallBack = true;
            ((Anthem.ImageButton)(RadDockableObject0.FindControl("ImgBtnSaveDefaultValue"))).UpdateAfterCallBack = true;
            // Same rule as case 5 of PositinnerPnlChoice but read from the current selections:
            // type 5 with disposition 1 offers only line return, other type 5 or 8 cases only
            // orientation, and all remaining types only line return.
            if ((DrpResponseType.SelectedValue == "5") || (DrpResponseType.SelectedValue == "8")) {
                if ((DrpResponseType.SelectedValue == "5") && (DrpQuestionDisposition.SelectedValue == "1")) {
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                }
                else {
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = true;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = false;
                }
            }
            else {
                ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
            }
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).UpdateAfterCallBack = true;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).UpdateAfterCallBack = true;
            // Runs last so the enabled state of the settings follows the response type and
            // disposition just copied.
            VisibleSettingValue();
        }

        /// <summary>
        /// Mettre à jour la Gridview des recherches
        /// </summary>
        /// 
        private void FillGridViewSearch() {
            // Rebinds the results grid straight from QuestionDataTmp and sets its scroll frame to
            // 450 by 401 pixels.
            GVResults.DataSource = QuestionDataTmp;
            GVResults.DataBind();
            GVResults.UpdateAfterCallBack = true;
            Objects.Commun.Commun.ShowScroll(GVResults, System.Web.UI.WebControls.Unit.Pixel(450), System.Web.UI.WebControls.Unit.Pixel(401), 5);
        }

        /// <summary>
        /// Returns false at the first row whose chkSelect exists and is unchecked; rows without
        /// that checkbox are skipped, and an empty grid counts as all checked.
        /// </summary>
        private bool IsAllChecked() {
            if (GVResults.Rows.Count > 0) {
                foreach (GridViewRow row in GVResults.Rows) {
                    System.Web.UI.WebControls.CheckBox chkSelect = (System.Web.UI.WebControls.CheckBox)row.FindControl("chkSelect");
                    if (chkSelect != null && !chkSelect.Checked) {
                        return false;
                    }
                }
            }
            return true;
        }

        //Initialiser le formulaire
        private void InitializeForm() {
            // Empties the choice data, the list and the text boxes and unticks ChkSelected, then
            // rebinds the preview. Project, response type, disposition and ChkRequired keep their
            // values, so the next question starts with the same settings.
            QuestionData.Clear();
            lstChoice.Items.Clear();
            lstChoice.UpdateAfterCallBack = true;
            TxtQuestionLabel.Text = "";
            TxtNewChoice.Text = "";
            TxtRequest.Text = "";
            TxtFreeSearch.Text = "";
            TxtDisplayedResponseNumber.Text = "";
            TxtQuestionLabel.UpdateAfterCallBack = true;
            TxtRequest.UpdateAfterCallBack = true;
            TxtNewChoice.UpdateAfterCallBack = true;
            TxtDisplayedResponseNumber.UpdateAfterCallBack = true;
            TxtFreeSearch.UpdateAfterCallBack = true;
            ChkSelected.Checked = false;
            BindData();
        }

        //Fonction qui retourne la valeur du nombre d'affichage des reponses dans un element choix
        private int GetDisplayedResponseNumber() {
            // Only dispositions 2, 3 and 4 carry a count, and the text must pass IsNumeric;
            // otherwise the result is 0. For example disposition 3 with text 4 gives 4,
            // disposition 3 with an empty box gives 0, and disposition 1 gives 0 whatever is
            // typed.
            int Nombre = 0;
            if ((DrpQuestionDisposition.SelectedValue == "2") || (DrpQuestionDisposition.SelectedValue == "3") || (DrpQuestionDisposition.SelectedValue == "4")) {
                if ((TxtDisplayedResponseNumber.Text != "") && (Objects.Commun.Commun.IsNumeric(TxtDisplayedResponseNumber.Text))) {
                    Nombre = Convert.ToInt32(TxtDisplayedResponseNumber.Text);
                }
            }
            return Nombre;
        }

        //methode pour rendre visible ou non les controles necessaires suivant le type d question selectionné
        private void PositinnerPnlChoice() {
            // Sets panels and options for the selected response type. Types 1, 2, 3, 4, 6 and 7
            // hide the disposition and the choice list; 5 shows both and lets the disposition
            // change; 8 shows the disposition locked on 3 and disables advanced settings. After
            // the switch, for any value, the search panel is hidden and QuestionDataTmp is
            // cleared, so open search results are discarded.
            switch (DrpResponseType.SelectedValue) {
                //Case 1=RadioButtonList
                case "1":
                    //Pour tous les types ou on a un selectlistvalue dans le pnlType
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    //Active Setting Button
                    ImgBtnAdvancedSetting.Enabled = true;
                    //choix orientation visible si vertical dans la applicationqsetting et invisible dans le cansarie
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                //case 2=Checkbox
                case ("2"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    //Active Setting Button
                    ImgBtnAdvancedSetting.Enabled = true;
                    //choix orientation et invisible dans le clansarie
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                //case 3=Numeric
                case ("3"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    //Active Setting Button
                    ImgBtnAdvancedSetting.Enabled = true;
                    //choix orientation et invisible dans le clansarie
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                //case 4=Text
                case ("4"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    //Active Setting Button
                    ImgBtnAdvancedSetting.Enabled = true;
                    //choix orientation et invisible dans le clansarie
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                //case 5=ListBox
                case ("5"):
                    SetVisibilityQuestionDisposition(true);
                    DrpQuestionDisposition.Enabled = true;
                    PnlLstChoices.Visible = true;
                    PnlSearch.Visible = false;
                    //Active Setting Button
                    ImgBtnAdvancedSetting.Enabled = true;
                    if (DrpResponseType.SelectedValue == "5") {
                        if ((DrpResponseType.SelectedValue == "5") && (DrpQuestionDisposition.SelectedValue == "1")) {
                            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                        }
                        else {
                            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = true;
                            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = false;
                        }
                    }
                    else {
                        //choix orientation et invisible dans le clansarie
                        ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = true;
                        ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = false;
                    }
                    ChkSelected.Enabled = true;
                    break;
                //case 6=Label
                case ("6"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    //Active Setting Button
                    ImgBtnAdvancedSetting.Enabled = true;
                    //choix orientation et invisible dans le clansarie
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    // A label question cannot be marked selected, so the box is cleared before it
                    // is disabled.
                    ChkSelected.Checked = false;
                    ChkSelected.Enabled = false;
                    break;
                case ("7"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    //Active Setting Button
                    ImgBtnAdvancedSetting.Enabled = true;
                    //Visibilité des choix d'orientation et retour a la lign
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                case ("8"):
                    SetVisibilityQuestionDisposition(true);
                    DrpQuestionDisposition.Enabled = false;
                    // Type 8 always uses disposition 3, so that value must exist in
                    // DrpQuestionDisposition.
                    DrpQuestionDisposition.SelectedValue = "3";
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    //Active Setting Button
                    ImgBtnAdvancedSetting.Enabled = false;
                    //Visibilité des choix d'orientation et retour a la lign
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = true;
                    ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = false;
                    ChkSelected.Enabled = true;
                    break;
            }
            // Hiding the search panel here overrides every case above and closes any open keyword
            // or free search.
            PnlQuestionChoice.Visible = true;
            QuestionDataTmp.Clear();
            PnlSearch.Visible = false;
            PnlSearch.UpdateAfterCallBack = true;
            ImgBtnAdvancedSetting.Visible = true;
            PnlQuestionChoice.UpdateAfterCallBack = true;
            ImgBtnAdvancedSetting.UpdateAfterCallBack = true;
            PnlDetail.UpdateAfterCallBack = true;
            ChkSelected.UpdateAfterCallBack = true;
            PnlLstChoices.UpdateAfterCallBack = true;
            DrpQuestionDisposition.UpdateAfterCallBack = true;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).UpdateAfterCallBack = true;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Shows or hides the disposition label and list together; the count box follows the same
        /// 2, 3, 4 rule as GetDisplayedResponseNumber and is hidden whenever the disposition is.
        /// </summary>
        private void SetVisibilityQuestionDisposition(bool visible) {
            LblQuestionDisposition.Visible = visible;
            DrpQuestionDisposition.Visible = visible;
            if (visible) {
                // Le nombre d'écrans de réponse est affiché ssi 
                // le type est "Case à Cocher Unique" (3)
                // ou le type est "Case à Cocher Multiple" (2)
                // ou le type est "Radio Bouton" (4).
                if ((DrpQuestionDisposition.SelectedValue == "2") || (DrpQuestionDisposition.SelectedValue == "3") || (DrpQuestionDisposition.SelectedValue == "4")) {
                    TxtDisplayedResponseNumber.Visible = true;
                }
                else {
                    // Le nombre d'écrans de réponse est masqué sinon.
                    TxtDisplayedResponseNumber.Visible = false;
                }
            }
            else {
                TxtDisplayedResponseNumber.Visible = false;
            }
            LblQuestionDisposition.UpdateAfterCallBack = true;
            DrpQuestionDisposition.UpdateAfterCallBack = true;
            TxtDisplayedResponseNumber.UpdateAfterCallBack = true;
        }
        #endregion

        #region Toolbar Events

        /// <summary>
        /// Clears the session question so the next use starts empty, then asks the browser through
        /// Anthem to close the window.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            QuestionData.Clear();
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }

        /// <summary>
        /// Validates, gathers and inserts the question, then resets the form for another one.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (this.Page.IsValid) {
                //Tester si la question est vide
                QuestionData.QuestionLabel = TxtQuestionLabel.Text;
                if (string.IsNullOrEmpty(QuestionData.QuestionLabel)) {
                    //Caracterisation de l'alert
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgRequiredQuestionLabel);
                    return;
                }
                // A label that QuestionExist reports as present stops the save with an alert, and
                // nothing is stored.
                if (QuestionData.QuestionExist("QuestionLabel")) {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgExistData);
                    return;
                }
                //Lancer le méthode getQuestionList de toutes les área
                ASP.modules_projects_controls_questionlibrary_area_ascx uc_Layout1;
                // Every docking panel is searched for an Area1 control, and each one found writes
                // its preview settings back through GetQuestionList before the codes below are
                // set.
                foreach (Telerik.WebControls.RadDockableObject dockObject in RDM.DockableObjects) {
                    uc_Layout1 = ((ASP.modules_projects_controls_questionlibrary_area_ascx)(dockObject.FindControl("Area1")));
                    if (uc_Layout1 != null) {
                        //recuperation des parametrages dans les areas
                        uc_Layout1.GetQuestionList();
                    }
                }
                //Lancer le méthode de création de question
                QuestionData.QuestionNatureCode = RbtQuestionNature.SelectedValue;
                QuestionData.ResponseTypeCode = DrpResponseType.SelectedValue;
                QuestionData.ProjectCode = DrpProject.SelectedValue;
                if (ChkSelected.Checked) {
                    QuestionData.SelectedCode = "1";
                }
                else {
                    QuestionData.SelectedCode = "0";
                }
                QuestionData.DefaultSelectedCode = "0";
                QuestionData.QuestionDispositionCode = DrpQuestionDisposition.SelectedValue;
                QuestionData.QuestionTypeCode = "1";
                QuestionData.DisplayedResponseNumber = GetDisplayedResponseNumber();
                QuestionData.QuestionRequest = TxtRequest.Text;
                // AssociatedTreatmentCode is set only here; RequiredResponseCode and the layout
                // flags were set by the BindData that Page_Load ran on this request.
                QuestionData.AssociatedTreatmentCode = DrpAssociatedTreatment.SelectedValue;
                // The code is allocated before the insert and kept under two session keys, this
                // control's QuestionCode and QuestionLibrarySelectedQuestionKey.
                QuestionCode = QuestionData.QuestionAllocCode();
                Session["QuestionLibrarySelectedQuestionKey"] = QuestionCode;
                QuestionData.QuestionInsert();
                //mettre a jours les pages
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
                BindData();
                // InitializeForm clears QuestionData and calls BindData once more, so the preview
                // ends empty.
                InitializeForm();
            }
        }

        #endregion

        #region controls events

        /// <summary>
        /// Remembers the new type, repositions the panels and replaces the choice data to fit it.
        /// Example: going from type 5 with three typed choices to type 3 discards them and leaves
        /// one blank choice from AddChoiceToTempList; going to 5 leaves an empty list; going to 8
        /// reloads the session search results.
        /// </summary>
        protected void DrpResponseType_SelectedIndexChanged(object sender, System.EventArgs e) {
            ResponseType = DrpResponseType.SelectedValue;
            //Rendre visible ou non les controle suivant le type de type réponse
            PositinnerPnlChoice();
            //appeller la methode selon le type de repose
            if (DrpResponseType.SelectedValue != "5" && DrpResponseType.SelectedValue != "8") {
                AddChoiceToTempList();
            }
            else if (DrpResponseType.SelectedValue != "8") {
                //Vider la liste QuestionData
                QuestionData.Clear();
                //Vider la liste des choix associé
                lstChoice.Items.Clear();
            }
            else {
                QuestionData.Clear();
                Objects.Commun.Commun.DataTransforme((List<Objects.Projects.MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"], QuestionData);
            }
            BindData();
        }

        /// <summary>
        /// Adds the typed choice or renames the selected one. A new choice gets SequenceChoice
        /// equal to the current count, so with choices 0, 1 and 2 it becomes 3. A code is taken
        /// from the CHOICECODE counter only when the choice is really added, after
        /// QuestionChoiceExist finds no match. With a selection, the label of QuestionData at the
        /// list's selected index is replaced instead, and the new object serves only the existence
        /// check. An empty box changes nothing but still rebinds.
        /// </summary>
        protected void ImgBtnSaveNewChoice_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (TxtNewChoice.Text != "") {
                FormDataChoice oQuestionChoice = new FormDataChoice();
                oQuestionChoice.ChoiceLabel = TxtNewChoice.Text;
                oQuestionChoice.DefaultValue = "0";
                oQuestionChoice.DefaultPrecisionValue = "";
                oQuestionChoice.PrecisionFlagCode = "0";
                oQuestionChoice.PrecisionLabel = "";
                oQuestionChoice.SequenceChoice = QuestionData.Count;
                oQuestionChoice.UserAnalysisCode = "0";
                oQuestionChoice.AnalysisLinksCode = "0";
                if (lstChoice.SelectedItem == null) {
                    if (!QuestionData.QuestionChoiceExist(Question.CritereaSearch.LIKE, oQuestionChoice)) {
                        oQuestionChoice.ChoiceCode = BLL.CommunManager.CountersAllocNum("CHOICECODE").ToString();
                        QuestionData.Add(oQuestionChoice);
                    }
                }
                else {
                    if (!QuestionData.QuestionChoiceExist(Question.CritereaSearch.LIKE, oQuestionChoice))
                    { QuestionData[lstChoice.SelectedIndex].ChoiceLabel = TxtNewChoice.Text; }

                }
                // Rebuilding the list clears the selection, so the next typed text is added rather
                // than renaming.
                TxtNewChoice.Text = "";
                TxtNewChoice.UpdateAfterCallBack = true;
                FillLstChoice();
            }
            BindData();
        }

        /// <summary>
        /// Removes every selected choice by its code and lowers the sequence numbers that follow.
        /// seq walks list positions, and once a removal has happened the choice now at that
        /// position in QuestionData loses one. Example with A(0), B(1), C(2) and B selected: at seq
        /// 1 B is removed, leaving A and C, and C drops from 2 to 1; at seq 2 the index is past the
        /// end, so the result is A(0), C(1).
        /// </summary>
        protected void ImgBtnDelete_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            bool choiceRemoved = false;
            int seq = 0;
            foreach (ListItem item in lstChoice.Items) {
                if (item.Selected) {
                    choiceRemoved = true;
                    QuestionData.Remove(QuestionData.QuestionChoiceFind(Question.CritereaSearch.EQ, item.Value));
                    // When the removed choice is the one shown in TxtNewChoice, the box is emptied
                    // so its text is not left behind.
                    if (!string.IsNullOrEmpty(TxtNewChoice.Text) && item.Text == TxtNewChoice.Text) {
                        TxtNewChoice.Text = "";
                    }
                }
                if (choiceRemoved && seq < QuestionData.Count) {
                    QuestionData[seq].SequenceChoice = QuestionData[seq].SequenceChoice - 1;
                }
                seq++;
            }
            TxtNewChoice.UpdateAfterCallBack = true;
            FillLstChoice();
            BindData();
        }

        /// <summary>
        /// Moves each selected choice up one place by swapping it in QuestionData with the one
        /// before; starting at 1 keeps the first choice in place. Example: A, B, C with C selected
        /// becomes A, C, B. The list is rebuilt and the first previously selected value is selected
        /// again.
        /// </summary>
        protected void ImgBtnHaut_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            string selectedvalue = lstChoice.SelectedValue;
            for (int i = 1; i < lstChoice.Items.Count; i++) {
                if (lstChoice.Items[i].Selected) {
                    QuestionData.QuestionChoicePermute(i, i - 1);
                }
            }
            FillLstChoice();
            if (lstChoice.Items.FindByValue(selectedvalue) != null) {
                lstChoice.SelectedValue = selectedvalue;
            }
            BindData();
        }

        /// <summary>
        /// Mirror of ImgBtnHaut_Click: selected choices swap with the next one, and the loop stops
        /// before the last item, which cannot move down.
        /// </summary>
        protected void ImgBtnBas_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            string selectedvalue = lstChoice.SelectedValue;
            for (int i = 0; i < lstChoice.Items.Count - 1; i++){
                if (lstChoice.Items[i].Selected) {
                    QuestionData.QuestionChoicePermute(i, i + 1);
                }
            }
            FillLstChoice();
            if (lstChoice.Items.FindByValue(selectedvalue) != null) {
                lstChoice.SelectedValue = selectedvalue;
            }
            BindData();
        }

        /// <summary>
        /// Layout and field changes need no work of their own: BindData rereads these controls, so
        /// the preview updates on the same callback.
        /// </summary>
        protected void RbtTitleVisibility_SelectedIndexChanged(object sender, EventArgs e) {
            BindData();
        }

        protected void RbtOrientation_SelectedIndexChanged(object sender, EventArgs e) {
            BindData();
        }

        protected void ChkSelected_CheckedChanged(object sender, EventArgs e) {
            BindData();
        }

        protected void ChkRequired_CheckedChanged(object sender, EventArgs e) {
            BindData();
        }

        protected void TxtQuestionLabel_TextChanged(object sender, EventArgs e) {
            BindData();
        }

        protected void ImgBtnAdvancedSetting_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

        }

        /// <summary>
        /// Writes the settings panel back into one choice. Nothing happens unless PnlSettingData is
        /// visible, and for type 5 a choice must be selected. The target is the selected choice for
        /// type 5, otherwise the first choice; type 8 or an empty QuestionData stops here.
        /// </summary>
        protected void ImgBtnAdvancedSettingSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            //tester si le panel est rendus visible
            if (((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).Visible) {
                if ((DrpResponseType.SelectedValue == "5") && (string.IsNullOrEmpty(lstChoice.SelectedValue))) {
                    //Checkbox Case
                    return;
                }
                //Recuperer les information des controls de setting
                Anthem.DropDownList DrpAnalysisLinksInterractif = ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif"));
                Anthem.DropDownList DrpAnalysisLinksAutomatic = ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic"));
                Anthem.CheckBox ChkPrecision = ((Anthem.CheckBox)RadDockableObject1.FindControl("ChkPrecision"));
                Anthem.TextBox TxtPrecisionLabel = (Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel");
                FormDataChoice ChoiceData = null;
                if ((DrpResponseType.SelectedValue == "5") && (!string.IsNullOrEmpty(lstChoice.SelectedValue))) {
                    //Lancer la recherche du choix dans la QuestionData
                    ChoiceData = QuestionData.QuestionChoiceFind(Question.CritereaSearch.EQ, lstChoice.SelectedValue);
                }
                else {
                    if (DrpResponseType.SelectedValue != "8" && QuestionData.Count > 0) {
                        ChoiceData = QuestionData[0];
                    }
                    else { return; }
                }
                // If any settings control is missing nothing is copied, but the rebind below still
                // runs. The precision label is taken only while precision is checked, so
                // unchecking keeps the earlier label on the choice.
                if ((DrpAnalysisLinksInterractif != null) && (DrpAnalysisLinksAutomatic != null) && (ChkPrecision != null) && (TxtPrecisionLabel != null)) {
                    //Mettre à jours les données de du choixID
                    ChoiceData.PrecisionFlag = ChkPrecision.Checked;
                    if (ChkPrecision.Checked) {
                        ChoiceData.PrecisionLabel = TxtPrecisionLabel.Text;
                    }
                    ChoiceData.AnalysisLinksCode = DrpAnalysisLinksAutomatic.SelectedValue;
                    ChoiceData.UserAnalysisCode = DrpAnalysisLinksInterractif.SelectedValue;
                }
                //Rebinder les données
                BindData();
                // PositinnerPnlChoice also clears QuestionDataTmp and hides the search panel.
                PositinnerPnlChoice();
            }
        }

        #endregion

        #region RDM Setting
        /// <summary>
        /// Discards unsaved edits by reloading the settings controls from the stored choice, with
        /// the same target rule as the save: the selected choice for type 5, else the first choice
        /// unless the type is 8 or there are none. No rebind follows.
        /// </summary>
        protected void ImgBtnAdvancedSettinCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((DrpResponseType.SelectedValue == "5") && (!string.IsNullOrEmpty(lstChoice.SelectedValue))) {
                //Lancer la recherche du choix dans la QuestionData
                FillSettingValue(QuestionData.QuestionChoiceFind(Question.CritereaSearch.EQ, lstChoice.SelectedValue));
                return;
            }
            else {
                if (DrpResponseType.SelectedValue != "8" && QuestionData.Count > 0) {
                    FillSettingValue(QuestionData[0]);
                }
            }
        }

        /// <summary>
        /// Changing the nature resets the question: tools follow the nature, the type is forced to
        /// 5, panels follow the type and InitializeForm empties the data. The session ResponseType
        /// is not changed here, so a later first load still restores the type saved before.
        /// </summary>
        protected void RbtQuestionNature_SelectedIndexChanged(object sender, EventArgs e) {
            PositinnerTxtRequest();
            DrpResponseType.SelectedValue = "5";
            PositinnerPnlChoice();
            InitializeForm();
            BindData();
        }

        /// <summary>
        /// Like the layout handlers, this only rebuilds the preview, which rereads the count
        /// through GetDisplayedResponseNumber.
        /// </summary>
        protected void TxtDisplayedResponseNumber_TextChanged(object sender, EventArgs e) {
            BindData();
        }

        /// <summary>
        /// Puts the selected label into TxtNewChoice, so ImgBtnSaveNewChoice_Click will rename that
        /// choice, and loads its settings into the settings panel.
        /// </summary>
        protected void lstChoice_SelectedIndexChanged(object sender, EventArgs e) {
            if (lstChoice.SelectedItem != null) {
                TxtNewChoice.Text = lstChoice.SelectedItem.Text;
                //Mettre à jours le FormDataChoice actuel afin de ne pas lui replacer les valeurs apres le changement du Modificationm
                QuestionData.QuestionChoiceFind(Question.CritereaSearch.EQ, lstChoice.SelectedValue).Flag = true;
                FillSettingValue(QuestionData.QuestionChoiceFind(Question.CritereaSearch.EQ, lstChoice.SelectedValue));
            }
            TxtNewChoice.UpdateAfterCallBack = true;
            BindData();
        }

        //Methode permettant de chargee le rdm de donnés
        private void FillSettingValue(FormDataChoice ChoiceData) {
            // Loads one choice's settings into the controls of RadDockableObject1, and ChoiceData
            // must not be null. The choice label is shown only for type 5. Analysis-link codes are
            // selected only when the list holds them; otherwise the list keeps its previous
            // selection. EnablePrecision runs after the label is set, so with precision off the
            // label box is shown empty and read-only.
            ChoiceData.Flag = false;
            if (DrpResponseType.SelectedValue == "5") {
                ((Anthem.Label)RadDockableObject1.FindControl("LblSelectedChoice")).Text = ChoiceData.ChoiceLabel;
            }
            else {
                ((Anthem.Label)RadDockableObject1.FindControl("LblSelectedChoice")).Text = "";
            }
            ((Anthem.CheckBox)RadDockableObject1.FindControl("ChkPrecision")).Checked = ChoiceData.PrecisionFlag;
            ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).Text = ChoiceData.PrecisionLabel;
            EnablePrecision();
            //Mettre la valeur du type d'anlyse dans la drpdown
            if (((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).Items.FindByValue(ChoiceData.UserAnalysisCode) != null) {
                ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).SelectedValue = ChoiceData.UserAnalysisCode;
            }
            if (((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")).Items.FindByValue(ChoiceData.AnalysisLinksCode) != null) {
                ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")).SelectedValue = ChoiceData.AnalysisLinksCode;
            }

            ((Anthem.Panel)RadDockableObject1.FindControl("PnlSetting")).UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Unchecking empties and locks the label box at once; the choice itself changes only when
        /// the settings are saved.
        /// </summary>
        protected void ChkPrecision_CheckedChanged(object sender, EventArgs e) {
            EnablePrecision();
            ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).UpdateAfterCallBack = true;
        }

        /// <summary>
        /// The box is read-only exactly when ChkPrecision is unchecked, and its text is then
        /// cleared.
        /// </summary>
        private void EnablePrecision() {
            ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).ReadOnly = !((Anthem.CheckBox)RadDockableObject1.FindControl("ChkPrecision")).Checked;
            if (!((Anthem.CheckBox)RadDockableObject1.FindControl("ChkPrecision")).Checked) {
                ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).Text = "";
            }
        }

        //Methode pour rendres visibles les control de setting
        private void VisibleSettingValue() {
            ((Anthem.CheckBox)RadDockableObject1.FindControl("ChkPrecision")).Enabled = true;
            ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).Enabled = true;
            ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).Enabled = true;
            ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")).Enabled = true;
            // With all four settings just enabled, some are turned off again: the interactive
            // analysis list works only for type 5, and precision is off for type 7 and for type 5
            // with disposition 1. Example: type 5 with disposition 2 keeps all four enabled, while
            // type 3 disables only the interactive list.
            if (DrpResponseType.SelectedValue != "5") {
                ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).Enabled = false;
            }
            if ((DrpResponseType.SelectedValue == "7") || ((DrpResponseType.SelectedValue == "5") && (DrpQuestionDisposition.SelectedValue == "1"))) {
                ((Anthem.CheckBox)RadDockableObject1.FindControl("ChkPrecision")).Enabled = false;
                ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).Enabled = false;
            }
            ((Anthem.Panel)RadDockableObject1.FindControl("PnlSetting")).UpdateAfterCallBack = true;
        }
        #endregion
        #region Search Events
        /// <summary>
        /// Reloads the results for the newly chosen keyword, replacing the earlier results and any
        /// ticks made on them.
        /// </summary>
        protected void DrpKeyWord_SelectedIndexChanged(object sender, EventArgs e) {
            QuestionDataTmp.Clear();
            Objects.Commun.Commun.DataTransforme(BLL.CommunManager.ReferencielsList("AllKey", DrpKeyWord.SelectedValue), QuestionDataTmp);
            FillGridViewSearch();
            BindData();
        }

        /// <summary>
        /// Switches the search panel to keyword mode: the keyword list replaces the free-text box,
        /// the choice-list panel gives way to the results grid, and the results for the current
        /// keyword are loaded. QuestionData is not touched until ImgBtnSaveSerachKeyWord_Click.
        /// </summary>
        protected void ImgBtnKeyWordSearch_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            DrpKeyWord.Visible = true;
            TxtFreeSearch.Visible = false;
            DrpKeyWord.UpdateAfterCallBack = true;
            TxtFreeSearch.UpdateAfterCallBack = true;

            //modifier le style du button
            Anthem.Manager.AddScriptForClientSideEval(string.Format("document.getElementById('div2').style.height = '150';"));

            PnlLstChoices.Visible = false;
            PnlSearch.Visible = true;
            PnlLstChoices.UpdateAfterCallBack = true;
            PnlSearch.UpdateAfterCallBack = true;
            QuestionDataTmp.Clear();
            //remplir tmplist et Lancer le procedure de Binding
            Objects.Commun.Commun.DataTransforme(BLL.CommunManager.ReferencielsList("AllKey", DrpKeyWord.SelectedValue), QuestionDataTmp);

            FillGridViewSearch();
            ImgBtnCancelSerachKeyWord.Visible = true;
            ImgBtnSaveSerachKeyWord.Visible = true;
            ImgBtnExecuteFreeSearch.Visible = false;
            ImgBtnCancelSerachKeyWord.UpdateAfterCallBack = true;
            ImgBtnSaveSerachKeyWord.UpdateAfterCallBack = true;
            ImgBtnExecuteFreeSearch.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Returns to the choice list and drops the results; QuestionData keeps its choices.
        /// </summary>
        protected void ImgBtnCancelSerachKeyWord_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            PnlLstChoices.Visible = true;
            PnlSearch.Visible = false;
            PnlLstChoices.UpdateAfterCallBack = true;
            PnlSearch.UpdateAfterCallBack = true;
            QuestionDataTmp.Clear();
        }

        /// <summary>
        /// Replaces all current choices with the ticked results and returns to the choice list.
        /// </summary>
        protected void ImgBtnSaveSerachKeyWord_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            PnlLstChoices.Visible = true;
            PnlSearch.Visible = false;
            PnlLstChoices.UpdateAfterCallBack = true;
            PnlSearch.UpdateAfterCallBack = true;
            //vider la Question data
            QuestionData.Clear();
            // Choices are numbered from 0 in result order. Example: X ticked, Y unticked, Z ticked
            // gives X(0) and Z(1); with nothing ticked the question ends with no choices.
            int Seq = 0;
            foreach (FormDataChoice TemFormDataChoice in QuestionDataTmp) {
                if (TemFormDataChoice.Selected) {
                    TemFormDataChoice.SequenceChoice = Seq;
                    QuestionData.Add(TemFormDataChoice);
                    Seq = Seq + 1;
                }
            }
            FillLstChoice();
            BindData();
            QuestionDataTmp.Clear();
        }

        /// <summary>
        /// Switches the search panel to free-query mode with an empty grid; the save button stays
        /// hidden until ImgBtnExecuteFreeSearch_Click returns results.
        /// </summary>
        protected void ImgBtnFreeSearch_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            DrpKeyWord.Visible = false;
            TxtFreeSearch.Visible = true;
            ImgBtnExecuteFreeSearch.Visible = true;
            DrpKeyWord.UpdateAfterCallBack = true;
            TxtFreeSearch.UpdateAfterCallBack = true;
            //modifier le style du button
            Anthem.Manager.AddScriptForClientSideEval(string.Format("document.getElementById('div2').style.height = '0';"));

            PnlLstChoices.Visible = false;
            PnlSearch.Visible = true;
            PnlLstChoices.UpdateAfterCallBack = true;
            ImgBtnExecuteFreeSearch.UpdateAfterCallBack = true;
            PnlSearch.UpdateAfterCallBack = true;
            QuestionDataTmp.Clear();
            FillGridViewSearch();
            ImgBtnCancelSerachKeyWord.Visible = true;
            ImgBtnSaveSerachKeyWord.Visible = false;
            ImgBtnCancelSerachKeyWord.UpdateAfterCallBack = true;
            ImgBtnSaveSerachKeyWord.UpdateAfterCallBack = true;
            BindData();
        }

        /// <summary>
        /// Only sets the header box to match the rows and rebinds; the tick reaches QuestionDataTmp
        /// through GVResults_SelectedIndexChanging.
        /// </summary>
        protected void chkSelect_OnCheckedChanged(object sender, EventArgs e) {
            AnthemExtensions.CheckBox chkSelectAll = null;
            chkSelectAll = (AnthemExtensions.CheckBox)GVResults.HeaderRow.FindControl("chkSelectAll");
            if (chkSelectAll != null) {
                chkSelectAll.Checked = IsAllChecked();
            }
            //Relancer le filllistgridviewSearch
            FillGridViewSearch();
        }

        /// <summary>
        /// Applies the header tick to every result, rebinds, then ticks the header again, because
        /// DataBind builds a fresh header row. When no header checkbox is found before the rebind,
        /// no result changes and the header ends unticked.
        /// </summary>
        protected void chkSelectAll_CheckedChanged(object sender, EventArgs e) {
            AnthemExtensions.CheckBox chkSelect = null;
            chkSelect = (AnthemExtensions.CheckBox)GVResults.HeaderRow.FindControl("chkSelectAll");
            bool checkedOriginal = false;
            if (chkSelect != null) {
                if (chkSelect.Checked) {
                    checkedOriginal = true;
                }
                else {
                    checkedOriginal = false;
                }
                foreach (FormDataChoice TemFormDataChoice in QuestionDataTmp) {
                    TemFormDataChoice.Selected = chkSelect.Checked;
                }
            }
            FillGridViewSearch();
            chkSelect = (AnthemExtensions.CheckBox)GVResults.HeaderRow.FindControl("chkSelectAll");
            if (chkSelect != null) {
                chkSelect.Checked = checkedOriginal;
            }
            if (chkSelect != null) {
                chkSelect.UpdateAfterCallBack = true;
            }
        }

        /// <summary>
        /// Copies the clicked row's checkbox into the result at the same index, which lines up
        /// because the grid is bound straight to QuestionDataTmp; the grid is then rebound so the
        /// tick comes from the data.
        /// </summary>
        protected void GVResults_SelectedIndexChanging(object sender, GridViewSelectEventArgs e) {
            AnthemExtensions.CheckBox chkSelect = null;
            GVResults.SelectedIndex = e.NewSelectedIndex;
            if (GVResults.SelectedDataKey != null) {
                chkSelect = (AnthemExtensions.CheckBox)GVResults.Rows[GVResults.SelectedIndex].FindControl("chkSelect");
            }
            if (chkSelect != null) {
                QuestionDataTmp[e.NewSelectedIndex].Selected = chkSelect.Checked;
                chkSelect.UpdateAfterCallBack = true;
            }
            FillGridViewSearch();
        }

        /// <summary>
        /// The direction flips on every sort request and is shared by all columns. The first
        /// request finds no value, sets Ascending and flips it, so it sorts Descending; the next
        /// sorts Ascending, even on another column. The sorted list is then rebound.
        /// </summary>
        protected void GVResults_Sorting(object sender, GridViewSortEventArgs e) {
            if (Session["RefSortDirection"] == null) {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            //On exécute le tri 'Ascending' ou 'Descending' selon le "sortExpression"
            if ((string)Session["RefSortDirection"] == SortDirection.Ascending.ToString()) {
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            }
            else {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            Session["SortExpression"] = e.SortExpression;
            //Lancer le tri 
            QuestionDataTmp.QuestionChoiceSort((string)Session["RefSortDirection"], (string)Session["SortExpression"]);
            //Mettre a jours la liste
            FillGridViewSearch();
        }

        protected void GVResults_RowDataBound(object sender, GridViewRowEventArgs e) {
            AnthemExtensions.CheckBox chkSelect = (AnthemExtensions.CheckBox)e.Row.FindControl("chkSelect");
            if (chkSelect != null) {
                // Rows lacking a chkSelect are skipped; data rows that have one store their row
                // index as its command argument.
                chkSelect.CommandArgument = e.Row.RowIndex.ToString();
            }
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
        }
        #endregion

        /// <summary>
        /// Recomputes whether the count box shows for the new disposition; BindData then switches
        /// the preview between orientation and line return.
        /// </summary>
        protected void DrpQuestionDisposition_SelectedIndexChanged(object sender, EventArgs e) {
            SetVisibilityQuestionDisposition(true);
            BindData();
        }

        //Methode pour ajouter le premier choix à la question
        private void AddChoiceToTempList() {
            // Gives non-list response types their single blank choice, replacing anything in
            // QuestionData. Each call takes a new number from the CHOICECODE counter, and the
            // choice carries the current QuestionCode. The settings panel is shown and loaded from
            // this choice, so the settings save and cancel handlers then work on QuestionData[0].
            // FillSettingValue reads DrpResponseType, so its selection must already be set.
            FormDataChoice oQuestionChoice = new FormDataChoice();
            oQuestionChoice.QuestionCode = QuestionCode;
            oQuestionChoice.ChoiceLabel = "";
            oQuestionChoice.ChoiceCode = BLL.CommunManager.CountersAllocNum("CHOICECODE").ToString();
            oQuestionChoice.UserAnalysisCode = "0";
            oQuestionChoice.AnalysisLinksCode = "0";
            oQuestionChoice.DefaultPrecisionValue = "";
            oQuestionChoice.PrecisionFlagCode = "0";
            oQuestionChoice.PrecisionLabel = "";
            oQuestionChoice.DefaultValue = "";
            QuestionData.Clear();
            QuestionData.Add(oQuestionChoice);

            ((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).Visible = true;
            //Rendre Visible La premiere option
            QuestionData[0].Flag = true;
            FillSettingValue(QuestionData[0]);
        }

        /// <summary>
        /// Reads the values edited in each preview area back through GetQuestionList, then rebinds
        /// so the preview shows what was stored.
        /// </summary>
        protected void ImgBtnSaveDefaultValue_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            ASP.modules_projects_controls_questionlibrary_area_ascx area;
            foreach (Telerik.WebControls.RadDockableObject dockObject in RDM.DockableObjects) {
                area = ((ASP.modules_projects_controls_questionlibrary_area_ascx)(dockObject.FindControl("Area1")));
                if (area != null) {
                    area.GetQuestionList();
                }
            }
            BindData();
        }

        /// <summary>
        /// Rebinding alone pushes QuestionData back into the preview, which replaces edits made
        /// there but not saved.
        /// </summary>
        protected void ImgBtnCancelDefaultValue_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            BindData();
        }

        /// <summary>
        /// Rewrites each label with only its first character in capitals, using the current
        /// culture, and copies it into QuestionData at the same position; the list items are
        /// changed in place. Example: hELLO wORLD becomes Hello world.
        /// </summary>
        protected void ImgBtnUpperFirst_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            //le texte fixé dans la listbox
            ListItemCollection lstitems = lstChoice.Items;
            int cpt = 0;
            string Pos1 = "";
            foreach (System.Web.UI.WebControls.ListItem oItem in lstitems) {
                oItem.Text = oItem.Text.ToLower();
                Pos1 = oItem.Text.Substring(0, 1).ToUpper();
                oItem.Text = oItem.Text.Remove(0, 1);
                oItem.Text = oItem.Text.Insert(0, Pos1);
                QuestionData[cpt].ChoiceLabel = oItem.Text;
                cpt++;
            }
            lstChoice.UpdateAfterCallBack = true;
            BindData();
        }

        /// <summary>
        /// Lowercases every label in the list and copies it into the choice at the same position.
        /// </summary>
        protected void ImgBtnLower_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            //le texte fixé dans la listbox
            ListItemCollection lstitems = lstChoice.Items;
            int cpt = 0;
            foreach (System.Web.UI.WebControls.ListItem oItem in lstitems) {
                oItem.Text = oItem.Text.ToLower();
                QuestionData[cpt].ChoiceLabel = oItem.Text;
                cpt++;
            }
            lstChoice.UpdateAfterCallBack = true;
            BindData();
        }

        /// <summary>
        /// Same as ImgBtnLower_Click but in capitals.
        /// </summary>
        protected void ImgBtnUpper_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            //le texte fixé dans la listbox
            ListItemCollection lstitems = lstChoice.Items;
            int cpt = 0;
            foreach (System.Web.UI.WebControls.ListItem oItem in lstitems) {
                oItem.Text = oItem.Text.ToUpper();
                QuestionData[cpt].ChoiceLabel = oItem.Text;
                cpt++;
            }
            lstChoice.UpdateAfterCallBack = true;
            BindData();
        }

        /// <summary>
        /// The list and QuestionData are sorted by separate calls and the list is not rebuilt from
        /// QuestionData, so both must end in the same order for position-based edits to hit the
        /// right choice.
        /// </summary>
        protected void ImgBtnSortDesc_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            //le texte effacé dans la listbox
            Objects.Commun.Commun.SortLst(lstChoice, false);
            QuestionData.QuestionChoiceSort(SortDirection.Ascending.ToString(), "ChoiceLabel");
            // Sequence numbers are rewritten from 1, so three choices get 1, 2 and 3.
            for (int i = 0; i < QuestionData.Count; i++) {
                QuestionData[i].SequenceChoice = i + 1;
            }
            lstChoice.UpdateAfterCallBack = true;
            // Any text being edited is cleared, since list positions have changed.
            TxtNewChoice.Text = "";
            TxtNewChoice.UpdateAfterCallBack = true;
            BindData();
        }

        /// <summary>
        /// Counterpart of ImgBtnSortDesc_Click with the list sorted the other way; the same rule on
        /// matching order and numbering from 1 applies.
        /// </summary>
        protected void ImgBtnSortAsc_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Objects.Commun.Commun.SortLst(lstChoice, true);
            QuestionData.QuestionChoiceSort(SortDirection.Descending.ToString(), "ChoiceLabel");
            for (int i = 0; i < QuestionData.Count; i++) {
                QuestionData[i].SequenceChoice = i + 1;
            }
            lstChoice.UpdateAfterCallBack = true;
            TxtNewChoice.Text = "";
            TxtNewChoice.UpdateAfterCallBack = true;
            BindData();
        }

        /// <summary>
        /// Like the other layout handlers, only the preview is rebuilt from the new value.
        /// </summary>
        protected void RbtReturnToLigne_SelectedIndexChanged(object sender, EventArgs e) {
            BindData();
        }

        /// <summary>
        /// Fills the choices from the query typed in TxtRequest. The uppercased text must contain
        /// SELECT and none of DELETE, INSERT, UPDATE or DROP, matched as plain substrings, so a
        /// column named LAST_UPDATE also causes the failure alert. Any exception is shown as an
        /// alert with its message.
        /// </summary>
        protected void ImgBtnExecuteRequest_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            try {
                if (!TxtRequest.Text.ToUpper().Contains("DELETE") && (!TxtRequest.Text.ToUpper().Contains("INSERT")) &&
                    (!TxtRequest.Text.ToUpper().Contains("UPDATE")) &&
                    (!TxtRequest.Text.ToUpper().Contains("DROP")) &&
                    (TxtRequest.Text.ToUpper().Contains("SELECT"))) {
                    QuestionData.QuestionRequest = TxtRequest.Text;
                    QuestionData.Clear();
                    QuestionData.ExecuteFreeRequest();
                    // The list is rebuilt from whatever ExecuteFreeRequest left in QuestionData.
                    FillLstChoice();
                    BindData();
                }
                else {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgFailedExecuteRequest);
                }
            }
            catch (Exception ex) {
                BLL.MessageManager.AlertMsg(ex.Message);
            }
        }

        /// <summary>
        /// Applies the same keyword test to TxtFreeSearch and runs the query on QuestionDataTmp. On
        /// success the grid shows the results with the save button, and the text box is emptied and
        /// hidden.
        /// </summary>
        protected void ImgBtnExecuteFreeSearch_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            try {
                if (!TxtFreeSearch.Text.ToUpper().Contains("DELETE") && (!TxtFreeSearch.Text.ToUpper().Contains("INSERT")) &&
                    (!TxtFreeSearch.Text.ToUpper().Contains("UPDATE")) &&
                    (!TxtFreeSearch.Text.ToUpper().Contains("DROP")) &&
                    (TxtFreeSearch.Text.ToUpper().Contains("SELECT"))) {
                    //Recadrer la taille du button keyword
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("document.getElementById('div2').style.height = '150';"));

                    // The request is set only for this run and emptied right after it.
                    QuestionDataTmp.QuestionRequest = TxtFreeSearch.Text;
                    QuestionDataTmp.ExecuteFreeRequest();
                    QuestionDataTmp.QuestionRequest = "";
                    FillGridViewSearch();
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = true;
                    TxtFreeSearch.Text = "";
                    TxtFreeSearch.Visible = false;
                    TxtFreeSearch.UpdateAfterCallBack = true;
                    PnlLstChoices.UpdateAfterCallBack = true;
                    PnlSearch.UpdateAfterCallBack = true;
                    ImgBtnCancelSerachKeyWord.Visible = true;
                    ImgBtnSaveSerachKeyWord.Visible = true;
                    ImgBtnExecuteFreeSearch.Visible = false;
                    ImgBtnExecuteFreeSearch.UpdateAfterCallBack = true;
                    ImgBtnCancelSerachKeyWord.UpdateAfterCallBack = true;
                    ImgBtnSaveSerachKeyWord.UpdateAfterCallBack = true;
                    BindData();
                }
                else {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgFailedExecuteRequest);
                }
            }
            catch (Exception ex) {
                // On failure the free-query state of ImgBtnFreeSearch_Click is restored without
                // clearing QuestionDataTmp, and the exception message is shown.
                DrpKeyWord.Visible = false;
                TxtFreeSearch.Visible = true;
                ImgBtnExecuteFreeSearch.Visible = true;
                DrpKeyWord.UpdateAfterCallBack = true;
                TxtFreeSearch.UpdateAfterCallBack = true;
                //modifier le style du button
                Anthem.Manager.AddScriptForClientSideEval(string.Format("document.getElementById('div2').style.height = '0';"));

                PnlLstChoices.Visible = false;
                PnlSearch.Visible = true;
                PnlLstChoices.UpdateAfterCallBack = true;
                ImgBtnExecuteFreeSearch.UpdateAfterCallBack = true;
                PnlSearch.UpdateAfterCallBack = true;
                ImgBtnCancelSerachKeyWord.Visible = true;
                ImgBtnSaveSerachKeyWord.Visible = false;
                ImgBtnCancelSerachKeyWord.UpdateAfterCallBack = true;
                ImgBtnSaveSerachKeyWord.UpdateAfterCallBack = true;
                BLL.MessageManager.AlertMsg(ex.Message);
            }
        }
    }
}
