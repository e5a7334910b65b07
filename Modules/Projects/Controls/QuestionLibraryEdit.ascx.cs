/*
 * Edits one question at a time from a list of questions kept in Session, with paging between them.
 * The user can change the question's label, nature, response type, disposition, answer choices and
 * per-choice settings, then save it through QuestionInsert and record a trace. Shared state lives
 * in Session: the browsed list, the current page and row indices, the Question under edit (which
 * also holds its choices), and a second Question used as a buffer for search results. The first
 * load fills the drop-downs and calls FillEdit for the current row. Every request then runs
 * BindData, which copies the form into the session Question and pushes it to the Area1 preview
 * control. Event handlers change QuestionData or QuestionDataTmp, then call FillLstChoice and
 * BindData to resync, and set UpdateAfterCallBack so Anthem re-renders the touched controls on a
 * callback.
 */
using System;
using Objects;
using Objects.Commun;
using BLL;
using System.Collections.Generic;
using Telerik.WebControls;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using Modules.Projects.Controls.QuestionLibrary;
using Objects.Projects;
using System.Web.UI.WebControls;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_QuestionLibraryEdit : System.Web.UI.UserControl
    {
        /// <summary>
        /// Holds the dockable objects. ImgBtnSave_Click and ImgBtnSaveDefaultValue_Click walk
        /// RDM.DockableObjects to find every Area1 preview control.
        /// </summary>
        protected Telerik.WebControls.RadDockingManager RDM;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.ImageButton ImgBtnCancel;
        protected Anthem.ImageButton ImgBtnNew;
        protected Anthem.RadioButtonList RbtQuestionNature;
        protected Anthem.Panel PanelEditMenu;
        protected System.Web.UI.WebControls.Label LblQuestionLabel;
        protected Anthem.TextBox TxtQuestionLabel;
        protected System.Web.UI.WebControls.Label LblProject;
        protected Anthem.DropDownList DrpProject;
        protected System.Web.UI.WebControls.Label LblAssociatedTreatment;
        protected Anthem.DropDownList DrpAssociatedTreatment;
        protected System.Web.UI.WebControls.Label LblResponseType;
        protected Anthem.DropDownList DrpResponseType;
        protected Anthem.CheckBox ChkSelected;
        protected Anthem.CheckBox ChkRequired;
        protected Anthem.Label LblQuestionDisposition;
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
        /// Items are rebuilt from QuestionData in order, so list position i matches
        /// QuestionData[i]. The move, case and rename handlers rely on that alignment when they
        /// index QuestionData with a list index.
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
        /// Bound to QuestionDataTmp. The row index is used as an index into that buffer, both in
        /// GVResults_SelectedIndexChanging and through the CommandArgument set in
        /// GVResults_RowDataBound.
        /// </summary>
        protected AnthemExtensions.GridView GVResults;
        protected Anthem.ImageButton ImgBtnExecuteFreeSearch;
        protected Anthem.ImageButton ImgBtnSaveSerachKeyWord;
        protected Anthem.ImageButton ImgBtnCancelSerachKeyWord;
        protected Anthem.Panel PnlSearch;
        protected Anthem.Panel PnlQuestionChoice;
        /// <summary>
        /// Contains the settings controls that are looked up by ID throughout this control:
        /// PnlSettingData, PnlSetting, ChkPrecision, TxtPrecisionLabel, the two analysis-link lists
        /// and LblSelectedChoice.
        /// </summary>
        protected Telerik.WebControls.RadDockableObject RadDockableObject1;
        /// <summary>
        /// Contains the Area1 preview, the default-value buttons, and the RbtOrientation,
        /// RbtTitleVisibility and RbtReturnToLigne lists read by BindData.
        /// </summary>
        protected Telerik.WebControls.RadDockableObject RadDockableObject0;
        protected Telerik.WebControls.RadDockingZone RadDockingZone0;
        protected Anthem.Panel PnlQuestionView;
        protected Anthem.ImageButton ImgBtnAdvancedSetting;
        protected Anthem.Panel PnlDetail;

        #region "PageLoad"

        /// <summary>
        /// The getter never returns null. When the key is missing, it stores a new empty list and
        /// returns that list. FillEdit reads an entry at the absolute index (page offset plus row),
        /// and Page_Load derives NumPage from Count.
        /// </summary>
        public List<Question> CurrentViewList 
        {
            get
            {
                if (Session["QuestionCurrentViewList"] != null)
                {
                    return (List<Question>)Session["QuestionCurrentViewList"];
                }
                else
                {
                    Session["QuestionCurrentViewList"] = new List<Question>();
                    return (List<Question>)Session["QuestionCurrentViewList"];                    
                }
            }
            set
            {
                Session["QuestionCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// The question being edited. It is enumerated as FormDataChoice items and indexed like a
        /// list, so it carries the answer choices as well as the question fields. A missing key
        /// yields a new empty Question stored in Session, so callers never receive null.
        /// </summary>
        public Question QuestionData
        {
            get
            {
                if (Session["QuestionDataEdit"] != null)
                {
                    return (Question)Session["QuestionDataEdit"];
                }
                else
                {
                    Session["QuestionDataEdit"] = new Question();
                    return (Question)Session["QuestionDataEdit"];
                }
            }
            set
            {
                Session["QuestionDataEdit"] = value;
            }
        }

        /// <summary>
        /// Buffer for keyword and free-search results that GVResults shows. It is cleared by
        /// PositinnerPnlChoice, by ImgBtnFreeSearch_Click and by the cancel button. Only its items
        /// marked Selected are copied into QuestionData.
        /// </summary>
        public Question QuestionDataTmp
        {
            get
            {
                if (Session["QuestionDataEditTmp"] != null)
                {
                    return (Question)Session["QuestionDataEditTmp"];
                }
                else
                {
                    Session["QuestionDataEditTmp"] = new Question();
                    return (Question)Session["QuestionDataEditTmp"];
                }
            }
            set
            {
                Session["QuestionDataEditTmp"] = value;
            }
        }

        /// <summary>
        /// Code of the question loaded by FillEdit. BindData writes it back into QuestionData on
        /// every request. Returns an empty string when nothing is stored.
        /// </summary>
        public string QuestionCode
        {
            get
            {
                if (Session["QuestionLibrarySelectedQuestionKey"] != null)
                {
                    return Session["QuestionLibrarySelectedQuestionKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["QuestionLibrarySelectedQuestionKey"] = value;
            }
        }

        /// <summary>
        /// Raw text of the displayed-response count. SetVisibilityQuestionDisposition uses it to
        /// refill TxtDisplayedResponseNumber after the box has been hidden and shown again. The
        /// value "0" is shown as an empty box.
        /// </summary>
        public string DisplayNumber
        {
            get
            {
                if (Session["E_DisplayNumber"] != null)
                {
                    return Session["E_DisplayNumber"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["E_DisplayNumber"] = value;
            }
        }

        /// <summary>
        /// Rows per page of the browsed list, read from a parameter on first load. Returns 0 when
        /// absent. FillEdit multiplies the page index by it, and the next-question test compares
        /// the row index against it.
        /// </summary>
        public int RowByPage
        {
            get
            {
                if (Session["E_RowByPage"] != null)
                {
                    return Convert.ToInt32(Session["E_RowByPage"]);
                }
                else
                {
                    return 0;
                }
            }
            set
            {
                Session["E_RowByPage"] = value;
            }
        }

        /// <summary>
        /// Page count, computed on first load by rounding the list size up to whole pages. The
        /// next-page and last-page buttons use NumPage - 1 as the last page index.
        /// </summary>
        public int NumPage
        {
            get
            {
                if (Session["E_NumPage"] != null)
                {
                    return Convert.ToInt32(Session["E_NumPage"]);
                }
                else
                {
                    return 0;
                }
            }
            set
            {
                Session["E_NumPage"] = value;
            }
        }

        /// <summary>
        /// Déroulement de la page
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, including callbacks, so the hover setup is applied to the
            // buttons each time before the first-load block.
            AddSabierToControls();
            // The setup below runs once. Later callbacks keep control state, and BindData alone
            // refreshes the preview.
            if (!Page.IsPostBack)
            {
                // Startup scripts call EnableCommand with each dockable object's client id. The
                // two keys differ ("scriptedit0", "scriptedit1"), so both scripts are registered;
                // a repeated type and key would be registered only once.
                string scriptString = "<Script> EnableCommand('" + RadDockableObject0.ClientID + "')</Script>;";
                this.Page.ClientScript.RegisterStartupScript(typeof(System.Web.UI.UserControl), "scriptedit0", scriptString);
                scriptString = "<Script> EnableCommand('" + RadDockableObject1.ClientID + "')</Script>;";
                this.Page.ClientScript.RegisterStartupScript(typeof(System.Web.UI.UserControl), "scriptedit1", scriptString);
                // Pour empécher la saisie de plus de 250 caractéres
                TxtRequest.Attributes.Add("onkeypress","if(this.value.length >= 250) return false;");

                // Page count is rounded up. Example: 23 questions with 10 rows per page gives 23 /
                // 10 = 2, remainder 3, so NumPage becomes 3.
                RowByPage = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                NumPage = CurrentViewList.Count / RowByPage;
                if (CurrentViewList.Count % RowByPage != 0)
                {
                    NumPage = NumPage + 1;
                }
                
                // Lists are filled and labels localised before FillEdit, so that FillEdit's
                // SelectedValue assignments find their items and the preview is built with
                // populated controls.
                Objects.Commun.Commun.TextBoxNumerique(TxtDisplayedResponseNumber);
                FillDrpProject();
                FillDrps();
                InitializationGlobalisation();
                // Needs "QuestionLibraryCurrentIndex" (and, inside FillEdit,
                // "QuestionLibraryCurrentPageIndex") to be present in Session as ints, or the
                // unboxing cast fails.
                FillEdit((int)Session["QuestionLibraryCurrentIndex"]);
                TxtQuestionLabel.Focus();
                Objects.Commun.Commun.SetSginToRDM(RDM, Profile.Theme);
            }
            // Runs after the first-load setup and on every callback. Because Page_Load runs before
            // postback event handlers, QuestionData already reflects the posted form when a click
            // handler starts.
            BindData();
        }

        private void PositinnerTxtRequest()
        {
            // Switches the editing tools on the question nature. "1" shows the manual choice tools
            // and the search buttons. "2" hides them and shows the request box with its execute
            // button, locking the response type. "3" hides the entry and search tools but leaves
            // PnlTools, the move buttons and the execute button as they were. Any other value
            // changes nothing.
            switch (RbtQuestionNature.SelectedValue)
            {
                case ("1"):
                    PnlTools.Visible = true;
                    ImgBtnKeyWordSearch.Visible = true;
                    ImgBtnFreeSearch.Visible = true;
                    ImgBtnDelete.Visible = true;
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
                case ("2"):
                    PnlTools.Visible = false;
                    ImgBtnDelete.Visible = false;
                    TxtNewChoice.Visible = false;
                    ImgBtnSaveNewChoice.Visible = false;
                    ImgBtnHaut.Visible = false;
                    ImgBtnBas.Visible = false;
                    TxtRequest.Visible = true;
                    LblRequest.Visible = true;
                    DrpResponseType.Enabled = false;
                    ImgBtnKeyWordSearch.Visible = false;
                    ImgBtnFreeSearch.Visible = false;
                    ImgBtnExecuteRequest.Visible = true; 
                    break;
                case ("3"):
                    ImgBtnDelete.Visible = false;
                    TxtNewChoice.Visible = false;
                    ImgBtnSaveNewChoice.Visible = false;
                    TxtRequest.Visible = false; 
                    LblRequest.Visible = false;
                    DrpResponseType.Enabled = true;
                    ImgBtnKeyWordSearch.Visible = false;
                    ImgBtnFreeSearch.Visible = false;
                    break;
                default: break;
            }
            // Flags every control the switch may touch, so an Anthem callback re-renders them
            // whichever branch ran.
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

        /// <summary>
        /// Initialiser les propriétés survol / Sabier dans les contrôles de type ButtonImage
        /// </summary>
        private void AddSabierToControls()
        { 
            // These buttons live inside the dockable objects, so they are found by ID and cast to
            // ImageButton. AddSurvol receives whatever FindControl returns.
            Objects.Commun.Commun.AddSurvol((ImageButton)RadDockableObject0.FindControl("ImgBtnCancelDefaultValue")); 
            Objects.Commun.Commun.AddSurvol((ImageButton)RadDockableObject0.FindControl("ImgBtnSaveDefaultValue"));
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol((ImageButton)RadDockableObject1.FindControl("ImgBtnAdvancedSettinCancel")); 
            Objects.Commun.Commun.AddSurvol((ImageButton)RadDockableObject1.FindControl("ImgBtnAdvancedSettingSave"));
            Objects.Commun.Commun.AddSurvol(ImgBtnHaut);
            Objects.Commun.Commun.AddSurvol(ImgBtnBas);
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveNewChoice); 
            Objects.Commun.Commun.AddSurvol(ImgBtnDelete); 
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnExecuteRequest); 
            Objects.Commun.Commun.AddSurvol(ImgBtnExecuteFreeSearch);
        }

        /// <summary>
        /// Mettre une valeur globalisée au titre de certains contrôles
        /// </summary>
        private void InitializationGlobalisation()
        {
            // Assigns localised tooltips and label texts from the Commun and Projects resource
            // classes.
            ImgBtnSaveNewChoice.ToolTip = Resources.Commun.ImgBtnSave; 
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnUpperFirst.ToolTip = Resources.Projects.LblMajFirst;
            ImgBtnLower.ToolTip = Resources.Projects.LblLower;
            ImgBtnUpper.ToolTip = Resources.Projects.LbUpper;
            ImgBtnSortDesc.ToolTip = Resources.Projects.LblSortDesc;
            ImgBtnSortAsc.ToolTip = Resources.Projects.LblSortAsc;
            ((ImageButton)RadDockableObject1.FindControl("ImgBtnAdvancedSettinCancel")).ToolTip = Resources.Projects.LblCancelSetting;
            ((ImageButton)RadDockableObject1.FindControl("ImgBtnAdvancedSettingSave")).ToolTip = Resources.Projects.LblSaveSetting;
            ((ImageButton)RadDockableObject0.FindControl("ImgBtnCancelDefaultValue")).ToolTip = Resources.Projects.LblCancelDefaultValue;
            ((ImageButton)RadDockableObject0.FindControl("ImgBtnSaveDefaultValue")).ToolTip = Resources.Projects.LblSaveDefaultValue;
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
            // Relabels the first four disposition items by position. DrpQuestionDisposition must
            // already contain at least four items, in the order of the resources assigned here.
            DrpQuestionDisposition.Items[0].Text = Resources.Projects.LblDropDownList;
            DrpQuestionDisposition.Items[1].Text = Resources.Projects.LblRadioButton;
            DrpQuestionDisposition.Items[2].Text = Resources.Projects.LblChkMultiple ;
            DrpQuestionDisposition.Items[3].Text = Resources.Projects.LblChkUnique;
            DrpQuestionDisposition.UpdateAfterCallBack = true;
            ImgBtnExecuteRequest.ToolTip = Resources.Projects.LblExecuteRequest;
            ImgBtnExecuteFreeSearch.ToolTip = Resources.Projects.LblExecuteRequest;
            ImgBtnKeyWordSearch.ToolTip = Resources.Projects.LblKeyWordSearch;
            ImgBtnFreeSearch.ToolTip = Resources.Projects.LblFreeSearch;
            // The dockable objects' titles and the labels and radio items inside them are set by
            // looking each control up by ID.
            RadDockableObject0.Text = Resources.Projects.LblViewer;
            RadDockableObject1.Text = Resources.Projects.LblSetting ;
            ((Label)RadDockableObject1.FindControl("LblPrecision")).Text = Resources.Projects.LblPrecision;
            ((Label)RadDockableObject1.FindControl("LblAnalysisLinksInterractif")).Text = Resources.Projects.LblAnalysisLinksInterractif;
            ((Label)RadDockableObject1.FindControl("LblAnalysisLinksAutomatic")).Text = Resources.Projects.LblAnalysisLinksAutomatic;
            ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Items[0].Text = Resources.Projects.LblInLigne;
            ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Items[1].Text = Resources.Projects.LblReturnToLigne; 
        }

        #endregion

        #region "Fonctions"

        #region "FillControls"
        
        /// <summary>
        /// Remplire la liste projects
        /// </summary>
        private void FillDrpProject()
        { 
            // Loads every project in the user's culture. An empty-label item with value "00" is
            // added before the projects, then the list is sorted by SortDrp.
            List<Project> Projectlist = new List<Project>();
            Projectlist = ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);
            DrpProject.Items.Clear();
            DrpProject.Items.Add(new ListItem("", "00"));
            foreach (Project p in Projectlist)
            {
                DrpProject.Items.Add(new ListItem(p.ProjectLabel, p.ProjectCode));
            }
            Objects.Commun.Commun.SortDrp(DrpProject, true);
        }


        /// <summary>
        /// Chargement des listes déroulantes
        /// </summary>
        private void FillDrps()
        {
            // Fills the response-type list in the user's culture and selects "5" when that value
            // exists. FillEdit later overwrites this with the loaded question's own code.
            Objects.Commun.Commun.FillDrp("RESPONSETYPE", DrpResponseType, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpResponseType, true);
            if (DrpResponseType.Items.FindByValue("5") != null)
            {
                DrpResponseType.SelectedValue = "5";
            }
            // Default selections for the preview layout: orientation "2" and title visibility "1",
            // applied only when those values were loaded.
            Objects.Commun.Commun.FillRbt("ORIENTATION", "REFERENCE", (RadioButtonList)RadDockableObject0.FindControl("RbtOrientation"), Profile.Culture);
            if (((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Items.FindByValue("2") != null)
            {
                ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).SelectedValue = "2";
            }
            Objects.Commun.Commun.FillRbt("OUINON", "REFERENCE", (RadioButtonList)RadDockableObject0.FindControl("RbtTitleVisibility"), Profile.Culture);
            if (((RadioButtonList)RadDockableObject0.FindControl("RbtTitleVisibility")).Items.FindByValue("1") != null)
            {
                ((RadioButtonList)RadDockableObject0.FindControl("RbtTitleVisibility")).SelectedValue = "1";
            }
            DrpResponseType.UpdateAfterCallBack = true;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtTitleVisibility")).UpdateAfterCallBack = true;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).UpdateAfterCallBack = true;

            // Fills the keyword drop-down used by the keyword search. Its selected value feeds
            // CommunManager.ReferencielsList.
            Objects.Commun.Commun.FillDrpReferenciel("REFERENCIEL",DrpKeyWord);
            Objects.Commun.Commun.SortDrp(DrpKeyWord, true);

            // A blank item with value "0" is added to the associated-treatment list, so a question
            // whose code is "0" can still be selected in FillEdit.
            Objects.Commun.Commun.FillDrp("ASSOCIATEDTREAT", DrpAssociatedTreatment, Profile.Culture);
            DrpAssociatedTreatment.Items.Add(new ListItem("","0"));
            Objects.Commun.Commun.SortDrp(DrpAssociatedTreatment, true);
            DrpAssociatedTreatment.UpdateAfterCallBack = true; 
          
            Objects.Commun.Commun.FillDrpReferenciel("REFERENCIEL", DrpKeyWord);
            Objects.Commun.Commun.SortDrp(DrpKeyWord, true);
            // Both analysis-link lists get a blank "0" item. New choices from
            // ImgBtnSaveNewChoice_Click carry "0" for both codes, so FillSettingValue can select
            // that item for them.
            Objects.Commun.Commun.FillDrp("INTERACTIFLINK", (Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif"), Profile.Culture);
            Objects.Commun.Commun.FillDrp("AUTOLINK", (Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic"), Profile.Culture); 
            ((DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).Items.Add(new ListItem("", "0"));
            ((DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")).Items.Add(new ListItem("", "0"));
            Objects.Commun.Commun.SortDrp((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif"), true);
            Objects.Commun.Commun.SortDrp((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic"), true);
        }

        
        /// <summary>
        /// Remplire la zone d'édition 
        /// </summary>
        /// <param name="index">index de l'élément à modifier</param>
        private void FillEdit(int index)
        {
            // The index argument is a row within the current page. It is turned into an absolute
            // index into CurrentViewList. Example: page 2 with 10 rows per page and row 3 gives 3
            // + 2 * 10 = 23.
            int pageIndex = (int)Session["QuestionLibraryCurrentPageIndex"];
            if (pageIndex != 0)
            {
                index = index + ( pageIndex * RowByPage);
            }
            // Empties the session question's choices before loading. If the index is past the end
            // of the list, the form keeps its previous values and only the trailing flags below
            // apply.
            QuestionData.Clear();
            if (CurrentViewList.Count > index)
            {
                // The session question is replaced with the instance returned for the list entry.
                // Its code and label are kept apart: the code is reapplied by BindData, and the
                // label is the baseline for the duplicate test in ImgBtnSave_Click.
                QuestionData = CurrentViewList[index].QuestionInstance();
                QuestionCode = QuestionData.QuestionCode;

                DisplayNumber = QuestionData.DisplayedResponseNumber.ToString();
                TxtQuestionLabel.Text = QuestionData.QuestionLabel;
                Session["QuestionDataEditLabel"] = QuestionData.QuestionLabel;
                TxtRequest.Text = QuestionData.QuestionRequest;
                // Each SelectedValue assignment expects the stored code to exist in the
                // corresponding list, which FillDrps and FillDrpProject filled beforehand.
                DrpResponseType.SelectedValue = QuestionData.ResponseTypeCode;
                RbtQuestionNature.SelectedValue = QuestionData.QuestionNatureCode;
                if (QuestionData.SelectedCode == "1")
                {
                    ChkSelected.Checked = true;
                }
                else
                {
                    ChkSelected.Checked = false;
                }
                if (QuestionData.RequiredResponseCode == "1")
                {
                    ChkRequired.Checked = true;
                }
                else
                {
                    ChkRequired.Checked = false;
                }
                DrpQuestionDisposition.SelectedValue = QuestionData.QuestionDispositionCode;
                DrpProject.SelectedValue = QuestionData.ProjectCode;
                DrpAssociatedTreatment.SelectedValue = QuestionData.AssociatedTreatmentCode;
                // Order matters: PositinnerTxtRequest reads the nature just set,
                // PositinnerPnlChoice reads the response type and disposition just set, and
                // FillLstChoice reads the loaded choices.
                PositinnerTxtRequest();
                FillLstChoice();
                PositinnerPnlChoice();
                // For response type "8", the loaded choices are discarded and rebuilt from the
                // multicriteria search results kept in Session under
                // "MulticriteriaSearchResultList".
                if (QuestionData.ResponseTypeCode == "8")
                {
                    QuestionData.Clear();
                    Objects.Commun.Commun.DataTransforme((List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"], QuestionData);
                }
                else if ( (QuestionData.ResponseTypeCode != "5") && (QuestionData.Count > 0))
                {
                    ((QuestionChoice)QuestionData[0]).Flag = true;
                    FillSettingValue(QuestionData[0]);
                }

                // When QuestionIsUsed reports the question for "QUESTIONINFORMCLOSED", choice
                // deletion, free search, treatment, disposition and request execution are locked.
                if (QuestionData.QuestionIsUsed ("QUESTIONINFORMCLOSED"))
                { 
                    ImgBtnDelete.Visible = false;
                    ImgBtnFreeSearch.Visible = false;
                    DrpAssociatedTreatment.Enabled = false;
                    DrpQuestionDisposition.Enabled = false;
                    ImgBtnExecuteRequest.Visible = false; 
                }
                BindData();
            }
            ImgBtnDelete.UpdateAfterCallBack = true;
            ImgBtnFreeSearch.UpdateAfterCallBack = true;
            ImgBtnKeyWordSearch.UpdateAfterCallBack = true;
            DrpAssociatedTreatment.UpdateAfterCallBack = true;
            ImgBtnExecuteRequest.UpdateAfterCallBack = true; 
            // Runs after PositinnerTxtRequest, so the response type ends up disabled after a load
            // even when the nature branch enabled it. Only a later nature change can re-enable it.
            DrpResponseType.Enabled = false;
            RbtQuestionNature.UpdateAfterCallBack = true;
            DrpResponseType.UpdateAfterCallBack = true;
            ChkSelected.UpdateAfterCallBack = true;
            DrpQuestionDisposition.UpdateAfterCallBack = true;
            DrpProject.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Liste des choix de réponses et transmission de la liste encapssulée dans un objet
        /// </summary>
        private void FillLstChoice() 
        { 
            // Rebuilds the list from QuestionData: text is ChoiceLabel and value is ChoiceCode.
            // Every element must be a QuestionChoice for the cast. The rebuild drops the
            // selection, which is why the move handlers save and restore it.
            lstChoice.Items.Clear();
            {
                foreach (FormDataChoice FormDataChoice in QuestionData)
                { 
                    lstChoice.Items.Add(new ListItem(FormDataChoice.ChoiceLabel, ((QuestionChoice)FormDataChoice).ChoiceCode));
                }
            }
            lstChoice.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// vérifier si tous les choix dans la grille de recherche sont cochés
        /// </summary>
        /// <returns></returns>
        private bool IsAllChecked()
        {
            // Returns true for an empty grid, and also when no row has a "chkSelect" box. Example:
            // three rows checked, checked, unchecked gives false at the third row.
            if (GVResults.Rows.Count > 0) 
            {
                foreach (GridViewRow g in GVResults.Rows)
                {
                    CheckBox cb = (CheckBox)g.FindControl("chkSelect");
                    if (cb != null && !cb.Checked)
                    {
                        return false;
                    }
                }
            }
            return true;
        }

        #endregion

        /// <summary>
        /// prendre en compte la valeur du nombre d'affichage en tenant compte du choix dans la liste
        /// </summary>
        /// <returns></returns>
        private int GetDisplayedResponseNumber()
        {
            // Returns 0 unless the disposition is "2", "3" or "4" and the box holds a numeric
            // value. Example: disposition "3" with "12" gives 12; disposition "1" with "12" gives
            // 0; disposition "2" with empty text gives 0.
            int nbr = 0 ;
            if ((DrpQuestionDisposition.SelectedValue == "2") || (DrpQuestionDisposition.SelectedValue == "3") || (DrpQuestionDisposition.SelectedValue == "4"))
            {
                if (TxtDisplayedResponseNumber.Text != "")
                {
                    if (Objects.Commun.Commun.IsNumeric(TxtDisplayedResponseNumber.Text))
                    {
                        nbr = Convert.ToInt32(TxtDisplayedResponseNumber.Text);
                    }
                }
            }
            return nbr ;
        }

        /// <summary>
        /// Gérer le visible des résponces en fonction du type choisis
        /// </summary>
        private void PositinnerPnlChoice()
        {
            // Lays out the choice area for the response type. Types "1" to "4", "6" and "7" hide
            // the disposition and the choice list and show the return-to-line radio. Type "6" also
            // unchecks and disables ChkSelected. Type "5" shows the disposition and the choice
            // list. Type "8" forces disposition "3", disables it and disables the advanced
            // settings button.
            switch (DrpResponseType.SelectedValue)
            {
                case ("1"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    ImgBtnAdvancedSetting.Enabled = true; 
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true; 
                    break;
                case ("2"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    ImgBtnAdvancedSetting.Enabled = true;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                case ("3"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    ImgBtnAdvancedSetting.Enabled = true;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                case ("4"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    ImgBtnAdvancedSetting.Enabled = true;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                case ("5"):
                    SetVisibilityQuestionDisposition(true);
                    DrpQuestionDisposition.Enabled = true; 
                    PnlLstChoices.Visible = true;
                    PnlSearch.Visible = false;
                    ImgBtnAdvancedSetting.Enabled = true; 
                    // Inside case "5" the outer test is already true. Only the disposition
                    // decides: "1" shows RbtReturnToLigne, anything else shows RbtOrientation.
                    if (DrpResponseType.SelectedValue == "5")
                    {
                        if ((DrpResponseType.SelectedValue == "5") && (DrpQuestionDisposition.SelectedValue == "1"))
                        {
                            ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                            ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                        }
                        else
                        {
                            ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = true;
                            ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = false;
                        }
                    }
                    else
                    {
                        ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = true;
                        ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = false;
                    }
                    ChkSelected.Enabled = true;
                    break;
                case ("6"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    ImgBtnAdvancedSetting.Enabled = true;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Checked = false;
                    ChkSelected.Enabled = false;
                    break;
                case ("7"):
                    SetVisibilityQuestionDisposition(false);
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    ImgBtnAdvancedSetting.Enabled = true;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
                    ChkSelected.Enabled = true;
                    break;
                case ("8"):
                    SetVisibilityQuestionDisposition(true);
                    DrpQuestionDisposition.Enabled = false;
                    DrpQuestionDisposition.SelectedValue = "3";
                    PnlLstChoices.Visible = false;
                    PnlSearch.Visible = false;
                    ImgBtnAdvancedSetting.Enabled = false;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = true;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = false;
                    ChkSelected.Enabled = true;
                    break;
                default: break;
            }
            // After any type change, the search panel is hidden and QuestionDataTmp is emptied, so
            // pending search results are dropped.
            PnlQuestionChoice.Visible = true;
            QuestionDataTmp.Clear();
            PnlSearch.Visible = false;
            PnlSearch.UpdateAfterCallBack = true;
            ImgBtnAdvancedSetting.Visible = true;;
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
        /// Valeur par défauthz
        /// </summary>
        private void BindData()
        {
            // Registers the page with Anthem on each bind, so the callback controls keep working
            // after the refresh.
            Anthem.Manager.Register(this.Page);
            // The preview takes a list, so the edited question is wrapped in a one-element list.
            List<Question> areaData = new List<Question>();
            // Layout flags for the preview. For types "5" and "8", the inner test reads
            // QuestionData's codes, which hold the values copied at the end of the previous bind
            // or by FillEdit. Disposition "1" under type "5" uses the return-to-line flag; other
            // cases use orientation, which is vertical unless the radio's value is "1". Other
            // types use the return-to-line flag, where value "0" gives false.
            if ((DrpResponseType.SelectedValue == "5") || (DrpResponseType.SelectedValue == "8"))
            {
                if ((QuestionData.ResponseTypeCode == "5") && (QuestionData.QuestionDispositionCode == "1"))
                {
                    QuestionData.P_ReturnChoiceToLigne = true;
                    if (((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).SelectedValue == "0")
                    {
                        QuestionData.P_ReturnChoiceToLigne = false;
                    }
                }
                else
                {
                    QuestionData.P_OrientationCode = Question.EnumExtendRepeatDirection.Vertical_Layout_circle_to_text;
                    if (((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).SelectedValue == "1")
                    {
                        QuestionData.P_OrientationCode = Question.EnumExtendRepeatDirection.Horizontal_layout_rectangle_to_text;
                    }
                }
            }
            else
            { 
                QuestionData.P_ReturnChoiceToLigne = true;
                if (((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).SelectedValue == "0")
                {
                    QuestionData.P_ReturnChoiceToLigne = false;
                } 
            }
            // Title visibility is true unless the radio's value is "0".
            QuestionData.P_ViewQuestionLabel = true;
            if (((RadioButtonList)RadDockableObject0.FindControl("RbtTitleVisibility")).SelectedValue == "0")
            {
                QuestionData.P_ViewQuestionLabel = false;
            }
            // The preview question always uses id 1.
            QuestionData.P_QuestionId = 1;
            // Copies the form into the session question, so any later handler or save sees current
            // values. Project and associated treatment are not copied here; ImgBtnSave_Click sets
            // them.
            QuestionData.QuestionCode = this.QuestionCode;
            QuestionData.QuestionLabel = TxtQuestionLabel.Text ;
            QuestionData.QuestionNatureCode = RbtQuestionNature.SelectedValue;
            QuestionData.ResponseTypeCode = DrpResponseType.SelectedValue;
            
            if (ChkSelected.Checked)
            {
                QuestionData.SelectedCode = "1";
            }
            else
            {
                QuestionData.SelectedCode = "0";
            }

            if (ChkRequired.Checked)
            {
                QuestionData.RequiredResponseCode = "1";
            }
            else
            {
                QuestionData.RequiredResponseCode = "0";
            } 

            QuestionData.QuestionDispositionCode = DrpQuestionDisposition.SelectedValue;
            QuestionData.QuestionTypeCode = "1";
            QuestionData.DisplayedResponseNumber = GetDisplayedResponseNumber();
            QuestionData.QuestionRequest = TxtRequest.Text ;
            areaData.Add(QuestionData);
            ASP.modules_projects_controls_questionlibrary_area_ascx AreaControl = new ASP.modules_projects_controls_questionlibrary_area_ascx();
            AreaControl = (ASP.modules_projects_controls_questionlibrary_area_ascx)RadDockableObject0.FindControl("Area1");
 
            // The preview is refreshed only when Area1 is found inside RadDockableObject0.
            if (AreaControl != null)
            {
                ((Modules_Projects_Controls_QuestionLibrary_Area)AreaControl).AreaData = areaData;
                ((Modules_Projects_Controls_QuestionLibrary_Area)AreaControl).SetQuestionList();
            }
            ((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).Visible = true;
            // Settings panel rule: for type "5" outside nature "2", it is visible only while a
            // choice is selected. For type "8" or nature "2", it is hidden. For other cases it
            // stays visible from the line above.
            if (DrpResponseType.SelectedValue == "5" && RbtQuestionNature.SelectedValue != "2")
            {
                if (!string.IsNullOrEmpty(lstChoice.SelectedValue))
                {
                    ((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).Visible = true;
                }
                else
                {
                    ((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).Visible = false;
                }
            }
            else if (DrpResponseType.SelectedValue == "8" || RbtQuestionNature.SelectedValue == "2")
            {
                ((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).Visible = false;
            }
            ((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).UpdateAfterCallBack = true;
            ((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnCancelDefaultValue")).Visible = true;
            ((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnSaveDefaultValue")).Visible = true;
            // Default-value buttons are hidden for type "8" and shown otherwise.
            if (DrpResponseType.SelectedValue == "8")
            {
                ((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnCancelDefaultValue")).Visible = false;
                ((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnSaveDefaultValue")).Visible = false;
            }
            ((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnCancelDefaultValue")).UpdateAfterCallBack = true;
            ((Anthem.ImageButton)RadDockableObject0.FindControl("ImgBtnSaveDefaultValue")).UpdateAfterCallBack = true;
            // Uses the current drop-down values to pick between orientation and return-to-line,
            // overriding what PositinnerPnlChoice set. Types "5" and "8" show orientation, except
            // type "5" with disposition "1", which shows return-to-line like the other types.
            if (DrpResponseType.SelectedValue == "5" || DrpResponseType.SelectedValue == "8")
            {
                if (DrpResponseType.SelectedValue == "5" && DrpQuestionDisposition.SelectedValue == "1")
                {
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true; 
                }
                else
                {
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = true;
                    ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = false;
                }
            }
            else
            {
                ((RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).Visible = false;
                ((RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).Visible = true;
            }
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtOrientation")).UpdateAfterCallBack = true;
            ((Anthem.RadioButtonList)RadDockableObject0.FindControl("RbtReturnToLigne")).UpdateAfterCallBack = true;
            // Runs last so the settings controls' enabled state matches the response type and
            // disposition just applied.
            VisibleSettingValue();
        }

        private void FillGridViewSearch()
        {
            // Rebinds the grid to the buffer. ShowScroll receives fixed pixel sizes of 450 and 400
            // and the value 5.
            GVResults.DataSource = QuestionDataTmp;
            GVResults.DataBind();
            GVResults.UpdateAfterCallBack = true;
            Objects.Commun.Commun.ShowScroll(GVResults, Unit.Pixel(450), Unit.Pixel(400), 5);
        }

        /// <summary>
        /// Spécifie la visibilité du choix de disposition envue de la saisie 
        /// </summary>
        /// <param name="visible">si vrai affiche true ou false</param>
        private void SetVisibilityQuestionDisposition(bool visible)
        {
            // The count box appears only when the disposition is shown and its value is "2", "3"
            // or "4". The box is then refilled from DisplayNumber, with "0" shown as empty text.
            LblQuestionDisposition.Visible = visible;
            DrpQuestionDisposition.Visible = visible; 
            if ((visible == true) && ((DrpQuestionDisposition.SelectedValue == "2") || (DrpQuestionDisposition.SelectedValue == "3") || (DrpQuestionDisposition.SelectedValue == "4")))
            {
                TxtDisplayedResponseNumber.Visible = true;
                if (DisplayNumber != "0" )
                {
                    TxtDisplayedResponseNumber.Text = DisplayNumber;
                }
                else
                {
                    TxtDisplayedResponseNumber.Text = "";
                }
            }
            else 
            {
                TxtDisplayedResponseNumber.Visible = false; 
            }
            LblQuestionDisposition.UpdateAfterCallBack = true;
            DrpQuestionDisposition.UpdateAfterCallBack = true;
            TxtDisplayedResponseNumber.UpdateAfterCallBack = true;
        }

        #endregion

        #region "Actions"

        /// <summary>
        /// Fermeture de la fenetre sans modifications
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Closes the browser window through a client script. Nothing is written by this
            // handler.
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }
       
        /// <summary>
        /// Sauvegarde des modifications
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // An empty label stops the save with a message.
            if (string.IsNullOrEmpty(TxtQuestionLabel.Text))
            {
                MessageManager.AlertMsg(Resources.Messages.MsgRequiredQuestionLabel);
                return;
            }
            string oldValue;
            // The duplicate test runs only when the label differs, case-insensitively, from the
            // one stored at load or last save. Example: "Age" changed to "AGE" skips it. If
            // QuestionExist finds the label, the previous value is restored and the save stops.
            string savedLabel = Session["QuestionDataEditLabel"] != null ? Session["QuestionDataEditLabel"].ToString() : "";
            if (savedLabel.ToUpper() != TxtQuestionLabel.Text.ToUpper())
            { 
                oldValue = QuestionData.QuestionLabel;
                QuestionData.QuestionLabel = TxtQuestionLabel.Text;
                if (QuestionData.QuestionExist("QuestionLabel"))
                {
                    QuestionData.QuestionLabel = oldValue ;
                    MessageManager.AlertMsg(Resources.Messages.MsgExistData);
                    return;
                }
            }
            // Before saving, each Area1 control in the docking manager writes its default-value
            // picks back through GetQuestionList.
            foreach (Telerik.WebControls.RadDockableObject D in RDM.DockableObjects)
            {
                ASP.modules_projects_controls_questionlibrary_area_ascx AreaControl = (ASP.modules_projects_controls_questionlibrary_area_ascx)D.FindControl("Area1");

                if (AreaControl != null)
                {
                    ((Modules_Projects_Controls_QuestionLibrary_Area)AreaControl).GetQuestionList();
                }
            } 
            // Most fields were already copied by Page_Load's BindData. Project and associated
            // treatment are copied only here.
            QuestionData.QuestionNatureCode = RbtQuestionNature.SelectedValue;
            QuestionData.ResponseTypeCode = DrpResponseType.SelectedValue;
            QuestionData.ProjectCode = DrpProject.SelectedValue;
            if (ChkSelected.Checked) 
            {
                QuestionData.SelectedCode = "1" ;   
            }
            else
            {
                QuestionData.SelectedCode = "0" ;   
            }
            QuestionData.QuestionDispositionCode = DrpQuestionDisposition.SelectedValue;
            QuestionData.DisplayedResponseNumber = GetDisplayedResponseNumber();
            QuestionData.QuestionRequest = TxtRequest.Text;
            QuestionData.AssociatedTreatmentCode = DrpAssociatedTreatment.SelectedValue;
            // QuestionInsert persists the question. The saved label then becomes the new baseline
            // for the duplicate test.
            QuestionData.QuestionInsert ();
            Session["QuestionDataEditLabel"] = QuestionData.QuestionLabel;
            // For a question used in a closed form, choices whose P_ModifiedChoice flag was set by
            // a rename are also updated one by one through FormDataChoicesUpadte.
            if (QuestionData.QuestionIsUsed("QUESTIONINFORMCLOSED"))
            {
                for (int i = 0; i < QuestionData.Count; i++)
                {
                    if (((QuestionChoice)QuestionData[i]).P_ModifiedChoice)
                    {
                        ProjectManager.FormDataChoicesUpadte("ChoiceValue", QuestionData[i]);
                    }
                }
            }
            // Builds the trace text from the code, label, display count and each choice's code and
            // label. Example: one choice gives a string with the code, label, count, then the
            // choice code and choice label, each followed by ", ".
            string History = Resources.Projects.LblCode + " :" + QuestionData.QuestionCode + ", " + Resources.Projects.LblQuestionLabel + " :" + QuestionData.QuestionLabel + ", " + Resources.Projects.LblQuestionDisplay + " :" + QuestionData.DisplayedResponseNumber + ", " ;
            foreach (FormDataChoice FormDataChoice in QuestionData)
            {
                History = History + Resources.Projects.LblChoiceCode + " : " + ((QuestionChoice)FormDataChoice).ChoiceCode + ", " + Resources.Projects.LblChoiceLabel + " : " + ((QuestionChoice)FormDataChoice).ChoiceLabel + ", ";
            }
            // Writes the trace with the question's project code. The two leading codes are passed
            // as they stand.
            Objects.Commun.Commun.CreateTrace("7", "2", History, QuestionData.ProjectCode, "", "", "");
            BindData();
            // Reloads the opener window's page so it reflects the saved question.
            Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
        }

        /// <summary>
        /// Changement du type de réponse
        /// </summary>
        protected void DrpResponseType_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A new response type is laid out first, which also clears the search buffer, then the
            // preview is rebuilt.
            PositinnerPnlChoice();
            BindData();
        }

        /// <summary>
        /// Sauvegarde d'un choix
        /// </summary>
        protected void ImgBtnSaveNewChoice_Click(object sender, ImageClickEventArgs e)
        {
            // Empty text adds nothing and only refreshes the preview. A new choice gets "0"
            // defaults, empty precision text, timestamps and the current user name. Its sequence
            // is the current choice count, so a question with three choices gives the new one
            // sequence 3.
            if (TxtNewChoice.Text != "")
            {
                FormDataChoice FormDataChoice = new FormDataChoice ();
                ((QuestionChoice)FormDataChoice).ChoiceLabel = TxtNewChoice.Text;
                ((QuestionChoice)FormDataChoice).DefaultValue = "0";
                ((QuestionChoice)FormDataChoice).PrecisionFlagCode = "0";
                ((QuestionChoice)FormDataChoice).DefaultPrecisionValue = "0";
                ((QuestionChoice)FormDataChoice).PrecisionLabel = "";
                ((QuestionChoice)FormDataChoice).SequenceChoice = QuestionData.Count;
                ((QuestionChoice)FormDataChoice).UserAnalysisCode = "0";
                ((QuestionChoice)FormDataChoice).AnalysisLinksCode = "0";
                ((QuestionChoice)FormDataChoice).CreatedDate = System.DateTime.Now;
                ((QuestionChoice)FormDataChoice).ModifiedDate = System.DateTime.Now; 
                ((QuestionChoice)FormDataChoice).LastUpdate = System.DateTime.Now;
                ((QuestionChoice)FormDataChoice).CreatedBy = Page.User.Identity.Name;
                ((QuestionChoice)FormDataChoice).ModifiedBy = Page.User.Identity.Name;
                // With no list selection, the text is added as a new choice when
                // QuestionChoiceExist does not find it. A code is taken from the "CHOICECODE"
                // counter only when the choice is actually added.
                if (lstChoice.SelectedItem == null)
                {
                    if (!QuestionData.QuestionChoiceExist(Question.CritereaSearch.Undetermined, FormDataChoice))
                    {
                        ((QuestionChoice)FormDataChoice).ChoiceCode = CommunManager.CountersAllocNum("CHOICECODE").ToString();
                        QuestionData.Add(FormDataChoice);
                    }
                }
                else
                { 
                    // With a selection, the selected choice is renamed when the text is not
                    // already a choice. A real label change sets P_ModifiedChoice, which
                    // ImgBtnSave_Click uses for closed-form updates. The list index is used as the
                    // QuestionData index.
                    if (!QuestionData.QuestionChoiceExist(Question.CritereaSearch.Undetermined, FormDataChoice ))
                    {
                        if (((QuestionChoice)QuestionData[lstChoice.SelectedIndex]).ChoiceLabel != TxtNewChoice.Text)
                        {
                            ((QuestionChoice)QuestionData[lstChoice.SelectedIndex]).P_ModifiedChoice = true;
                        }
                        ((QuestionChoice)QuestionData[lstChoice.SelectedIndex]).ChoiceLabel = TxtNewChoice.Text;
                    }
                }
                // Clears the entry box and rebuilds the list so it shows the new or renamed label.
                TxtNewChoice.Text = "";
                TxtNewChoice.UpdateAfterCallBack = true;
                FillLstChoice();
            }
            BindData();
        }

        /// <summary>
        /// Action sur changement du nombre d'affichage sur la disposition de la question
        /// </summary>
        protected void DrpQuestionDisposition_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Re-evaluates whether the count box is visible for the new disposition, then
            // refreshes the preview.
            SetVisibilityQuestionDisposition(true);
            BindData();
        }

        /// <summary>
        /// Fonciton de suppression d'un choix
        /// </summary>
        protected void ImgBtnDelete_Click(object sender, ImageClickEventArgs e)
        {
            // Removes each selected item's choice by code. After the first removal, the choice now
            // at each later list position has its SequenceChoice decreased by one. Example: A(0),
            // B(1), C(2) with B selected becomes A(0), C(1). If the entry box holds a removed
            // label, it is cleared.
            bool find = false;
            int i = 0;
            foreach (ListItem li in lstChoice.Items)
            {
                if (li.Selected)
                {
                    find = true;
                    QuestionData.Remove(QuestionData.QuestionChoiceFind(Question.CritereaSearch.Code, li.Value));
                    if (!string.IsNullOrEmpty(TxtNewChoice.Text) && li.Text == TxtNewChoice.Text)
                    {
                        TxtNewChoice.Text = "";
                    }
                }
                if (find)
                {
                    if (i < QuestionData.Count)
                    {
                        object Data = QuestionData[i];
                        ((QuestionChoice)Data).SequenceChoice = ((QuestionChoice)Data).SequenceChoice - 1;
                    }
                } 
                i++;
            }
            FillLstChoice();
            TxtNewChoice.UpdateAfterCallBack = true;
            BindData();
        }

        /// <summary>
        /// Fonction de déplacement d'un choix vers le haut
        /// </summary>
        protected void ImgBtnHaut_Click(object sender, ImageClickEventArgs e)
        {
            // Starts at 1 so the first item cannot move up. Each selected item swaps with the one
            // above it in QuestionData. The list is then rebuilt and the previous selection
            // restored by value. Example: A, B, C with C selected becomes A, C, B.
            string tmp = lstChoice.SelectedValue;
            for (int i = 1; i < lstChoice.Items.Count; i++)
            {
                if (lstChoice.Items[i].Selected)
                {
                    QuestionData.QuestionChoicePermute(i, i - 1);
                }
            }
            FillLstChoice();
            if (lstChoice.Items.FindByValue(tmp) != null)
            {
                lstChoice.SelectedValue = tmp;
            }
            BindData();
        }

        /// <summary>
        /// Fonction de déplacement d'un choix vers le bas
        /// </summary>
        protected void ImgBtnBas_Click(object sender, ImageClickEventArgs e)
        {
            // Stops before the last item so it cannot move down. Each selected item swaps with the
            // one below. Example: A, B, C with A selected becomes B, A, C, and A stays selected.
            string tmp = lstChoice.SelectedValue;
            for (int i = 0; i < lstChoice.Items.Count - 1; i++)
            {
                if (lstChoice.Items[i].Selected)
                {
                    QuestionData.QuestionChoicePermute(i, i + 1);
                }
            }
            FillLstChoice();
            if (lstChoice.Items.FindByValue(tmp) != null)
            {
                lstChoice.SelectedValue = tmp;
            }
            BindData();
        }

        /// <summary>
        /// Orientation sélectionnée
        /// </summary>
        protected void RbtTitleVisibility_SelectedIndexChanged(object sender, EventArgs e)
        {
            // BindData reads the title visibility radio into the preview.
            BindData();
        }

        /// <summary>
        /// Choix d'orientation des réponses
        /// </summary>
        protected void RbtOrientation_SelectedIndexChanged(object sender, EventArgs e)
        {
            // BindData reads the orientation radio into the preview.
            BindData();
        }

        /// <summary>
        /// Changement de mode de séléction 
        /// </summary>
        protected void ChkSelected_CheckedChanged(object sender, EventArgs e)
        {
            // BindData copies the checkbox into SelectedCode as "1" or "0" and refreshes the
            // preview.
            BindData();
        }

        /// <summary>
        /// Changement de mode de sélection obligatoire ou facultative
        /// </summary>
        protected void ChkRequired_CheckedChanged(object sender, EventArgs e)
        {
            // BindData copies the checkbox into RequiredResponseCode as "1" or "0". The save
            // handler relies on this copy made by Page_Load.
            BindData();
        }

        /// <summary>
        /// Changement de la question
        /// </summary>
        protected void TxtQuestionLabel_TextChanged(object sender, EventArgs e)
        {
            // BindData copies the new label into the preview question.
            BindData();
        }

        /// <summary>
        /// Sauvegarde des informations de rélation de la question
        /// </summary>
        protected void ImgBtnAdvancedSettingSave_Click(object sender, ImageClickEventArgs e)
        {
            // Acts only while the settings panel is visible. For type "5", a choice must also be
            // selected in the list.
            if (((Anthem.Panel)RadDockableObject1.FindControl("PnlSettingData")).Visible)
            {
                if (DrpResponseType.SelectedValue == "5" && string.IsNullOrEmpty(lstChoice.SelectedValue))
                {
                    return;
                }

                Anthem.DropDownList drpInterractif = ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif"));
                Anthem.DropDownList drpAutomatique = ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic"));
                Anthem.CheckBox chkPrecision = ((Anthem.CheckBox)RadDockableObject1.FindControl("ChkPrecision"));
                Anthem.TextBox txtPrecisionLabel = ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel"));

                // Target choice: for type "5", the selected choice found by code. Otherwise the
                // first choice, when the type is not "8" and choices exist. Any other case leaves
                // without change.
                QuestionChoice ChoiceData = null;
                if (DrpResponseType.SelectedValue == "5" && !string.IsNullOrEmpty(lstChoice.SelectedValue))
                {
                    ChoiceData = QuestionData.QuestionChoiceFind(Question.CritereaSearch.Code, lstChoice.SelectedValue);
                }
                else if (DrpResponseType.SelectedValue != "8" && QuestionData.Count > 0)
                {
                    ChoiceData = (QuestionChoice)QuestionData[0];
                }
                else
                {
                    return;
                }
                // Values are copied only when all four settings controls are found.
                if (drpInterractif != null && drpAutomatique != null && chkPrecision != null && txtPrecisionLabel != null)
                { 
                    ChoiceData.PrecisionFlag = chkPrecision.Checked;
                    ChoiceData.PrecisionLabel = txtPrecisionLabel.Text;
                    ChoiceData.AnalysisLinksCode = drpAutomatique.SelectedValue;
                    ChoiceData.UserAnalysisCode = drpInterractif.SelectedValue;
                }
                // PositinnerPnlChoice runs after the bind and also empties the search buffer and
                // hides the search panel.
                BindData();
                PositinnerPnlChoice();
            }
        }

        /// <summary>
        /// Annuler la sauvegarde des informations de rélation de la question
        /// </summary>
        protected void ImgBtnAdvancedSettinCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Discards unsaved setting edits by reloading the controls from the same choice that
            // the save handler would target.
            if (DrpResponseType.SelectedValue == "5" && !string.IsNullOrEmpty(lstChoice.SelectedValue))
            {
                FormDataChoice ChoiceData = QuestionData.QuestionChoiceFind(Question.CritereaSearch.Code, lstChoice.SelectedValue);
                FillSettingValue(ChoiceData);
            }
            else if (DrpResponseType.SelectedValue != "8" && QuestionData.Count > 0)
            {
                FillSettingValue(QuestionData[0]);
            }
        }

        /// <summary>
        /// Question suivante
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves to the next row only within the current page. The absolute index from GetIndex
            // must be below the last list index, and the row must be below RowByPage - 1. Example:
            // with 10 rows per page, row 9 stops here and the next-page button is needed.
            if (Objects.Commun.Commun.GetIndex((int)Session["QuestionLibraryCurrentPageIndex"], RowByPage, (int)Session["QuestionLibraryCurrentIndex"]) < (CurrentViewList.Count - 1) && (int)Session["QuestionLibraryCurrentIndex"] < (RowByPage - 1))
            {
                Session["QuestionLibraryCurrentIndex"] = (int)Session["QuestionLibraryCurrentIndex"] + 1;
                FillEdit((int)Session["QuestionLibraryCurrentIndex"]);
                // Reloads the opener window's page after moving to another question.
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;"); 
            }
        }
 
        /// <summary>
        /// Question précédente
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves back only within the current page. Row 0 does nothing.
            if ((int)Session["QuestionLibraryCurrentIndex"] > 0)
            {
                Session["QuestionLibraryCurrentIndex"] = (int)Session["QuestionLibraryCurrentIndex"] - 1;
                FillEdit((int)Session["QuestionLibraryCurrentIndex"]);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;"); 
            }
        }
        
        /// <summary>
        /// Page précédente
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // On any page but the first, goes to the previous page and loads its first row.
            if ((int)Session["QuestionLibraryCurrentPageIndex"] != 0)
            {
                Session["QuestionLibraryCurrentPageIndex"] = (int)Session["QuestionLibraryCurrentPageIndex"] - 1;
                Session["QuestionLibraryCurrentIndex"] = 0;
                FillEdit(0);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;"); 
            }
        }

        /// <summary>
        /// Page Suivante
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // On any page but the last (NumPage - 1), goes to the next page and loads its first
            // row.
            if ((int)Session["QuestionLibraryCurrentPageIndex"] != NumPage - 1)
            {
                Session["QuestionLibraryCurrentPageIndex"] = (int)Session["QuestionLibraryCurrentPageIndex"] + 1 ;
                Session["QuestionLibraryCurrentIndex"] = 0;
                FillEdit(0);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;"); 
            }
        }
        
        /// <summary>
        /// Première question
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Resets both indices and loads the first row of the first page.
            Session["QuestionLibraryCurrentPageIndex"] = 0;
            Session["QuestionLibraryCurrentIndex"] = 0;
            FillEdit(0);
            Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;"); 
        }
        
        /// <summary>
        /// Dernière question
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Goes to the first row of the last page. Example: NumPage 3 sets the page index to 2.
            // Nothing happens when already on that page.
            if ((int)Session["QuestionLibraryCurrentPageIndex"] != NumPage - 1)
            {
                Session["QuestionLibraryCurrentPageIndex"] = NumPage - 1;
                Session["QuestionLibraryCurrentIndex"] = 0;
                FillEdit(0);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;"); 
            }
        }
        
        /// <summary>
        /// Redirection vers la page nouvelle question
        /// </summary>
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            // Builds the path from Session["SitePath"], which must be set, or ToString fails on
            // null.
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/QuestionLibraryNew.aspx");
        } 

        /// <summary>
        /// Chagement de la nature de question
        /// </summary>
        protected void RbtQuestionNature_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A nature change resets the response type to "5" before laying out the choice area,
            // so the choice panel matches the new nature.
            PositinnerTxtRequest();
            DrpResponseType.SelectedValue = "5";
            PositinnerPnlChoice();
            BindData();
        }
 
        /// <summary>
        /// Valeur d'affichage de la réponse 
        /// </summary>
        protected void TxtDisplayedResponseNumber_TextChanged(object sender, EventArgs e)
        {
            // The raw text is kept so SetVisibilityQuestionDisposition can refill the box later.
            // GetDisplayedResponseNumber converts it during BindData.
            DisplayNumber = TxtDisplayedResponseNumber.Text;
            BindData();
        }
 
        /// <summary>
        /// Changement de sélection d'un choix de réponse
        /// </summary>
        protected void lstChoice_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Copies the selected label into the entry box so a save renames that choice, and
            // loads the choice's settings. Flag is set to true here, and FillSettingValue then
            // sets it back to false.
            if (lstChoice.SelectedItem != null)
            {
                TxtNewChoice.Text = lstChoice.SelectedItem.Text;
                ((QuestionChoice)QuestionData.QuestionChoiceFind (Question.CritereaSearch.Code ,lstChoice.SelectedValue)).Flag = true ;  
                FillSettingValue(QuestionData.QuestionChoiceFind(Question.CritereaSearch.Code, lstChoice.SelectedValue));
            }
            TxtNewChoice.UpdateAfterCallBack = true;
            BindData();
        }

        /// <summary>
        /// Affecter les valeurs contenus à l'objet du choix sélectionné dans la liste sur les informations associes à la question (Liens)
        /// </summary>
        /// <param name="ChoiceData">Objet associé au choix</param>
        private void FillSettingValue(FormDataChoice ChoiceData)
        {
            ((QuestionChoice)ChoiceData).Flag = false;
            // The selected-choice label is shown only for type "5" and cleared otherwise.
            if (DrpResponseType.SelectedValue == "5")
            {
                ((Anthem.Label)RadDockableObject1.FindControl("LblSelectedChoice")).Text = ((QuestionChoice)ChoiceData).ChoiceLabel; 
            }
            else
            {
                ((Anthem.Label)RadDockableObject1.FindControl("LblSelectedChoice")).Text = ""; 
            } 
            ((Anthem.CheckBox)(RadDockableObject1.FindControl("ChkPrecision"))).Checked = ((QuestionChoice)ChoiceData).PrecisionFlag;
            ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).Text = ((QuestionChoice)ChoiceData).PrecisionLabel;
            // EnablePrecision runs after the label is loaded and clears it when the flag is off,
            // so a stored label with an unchecked flag shows empty.
            EnablePrecision(); 
            // A stored code is selected only when the list contains it, which avoids assigning a
            // value the list does not hold.
            if (((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).Items.FindByValue(((QuestionChoice)ChoiceData).UserAnalysisCode) != null)
            {
                ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).SelectedValue = ((QuestionChoice)ChoiceData).UserAnalysisCode;
            }
            if (((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")).Items.FindByValue(((QuestionChoice)ChoiceData).AnalysisLinksCode) != null)
            {
                ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")).SelectedValue = ((QuestionChoice)ChoiceData).AnalysisLinksCode;
            }
            ((Anthem.Panel)RadDockableObject1.FindControl("PnlSetting")).UpdateAfterCallBack = true;
        }
 
        /// <summary>
        /// Déterminer si on peut saisir l'information sur la précision ou non
        /// </summary>
        protected void ChkPrecision_CheckedChanged(object sender, EventArgs e)
        {
            // Flags the precision box so its read-only state and any cleared text reach the
            // client.
            EnablePrecision();
            ((Anthem.TextBox)(RadDockableObject1.FindControl("TxtPrecisionLabel"))).UpdateAfterCallBack = true;
        }
  
        /// <summary>
        /// Déterminer si on peut saisir l'information sur la précision ou non
        /// </summary>
        private void EnablePrecision()
        {
            ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).ReadOnly = !((Anthem.CheckBox)(RadDockableObject1.FindControl("ChkPrecision"))).Checked;
            // Unchecked precision makes the label read-only and empties it. Checked precision
            // makes it editable and keeps its text.
            if (!((Anthem.CheckBox)(RadDockableObject1.FindControl("ChkPrecision"))).Checked)
            {
                ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).Text = "";
            }
        }
 
        /// <summary>
        /// Déterminer alors que champs de paramétrage lui on visible en fonction du type de réponse
        /// </summary>
        private void VisibleSettingValue()
        {
            ((Anthem.CheckBox)(RadDockableObject1.FindControl("ChkPrecision"))).Enabled = true ;
            ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).Enabled = true;
            ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).Enabled = true;
            ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksAutomatic")).Enabled = true;
            // Re-enables all four settings controls, then disables some. The interactive link list
            // is disabled unless the type is "5". Precision is disabled for type "7" and for type
            // "5" with disposition "1".
            if(DrpResponseType.SelectedValue != "5")
            {
                ((Anthem.DropDownList)RadDockableObject1.FindControl("DrpAnalysisLinksInterractif")).Enabled = false;
            }
            if ((DrpResponseType.SelectedValue == "7") || ((DrpResponseType.SelectedValue == "5") && (DrpQuestionDisposition.SelectedValue == "1")))
            {
                ((Anthem.CheckBox)(RadDockableObject1.FindControl("ChkPrecision"))).Enabled = false;
                ((Anthem.TextBox)RadDockableObject1.FindControl("TxtPrecisionLabel")).Enabled = false;
            }
            ((Anthem.Panel)RadDockableObject1.FindControl("PnlSetting")).UpdateAfterCallBack = true;
        }

        /// <summary>
        /// action lors de changement de l'element sur la liste des Mots clés
        /// </summary>
        protected void DrpKeyWord_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Replaces the buffer with the referential entries for the chosen keyword, converted
            // by DataTransforme, and rebinds the grid.
            Objects.Commun.Commun.DataTransforme(CommunManager.ReferencielsList("AllKey", DrpKeyWord.SelectedValue), QuestionDataTmp);
            FillGridViewSearch();
        }

        /// <summary>
        /// Choix d'affichage de la liste des mots clés
        /// </summary>
        protected void ImgBtnKeyWordSearch_Click(object sender, ImageClickEventArgs e)
        {
            // Shows the keyword list instead of the free-text box. Client script sets the height
            // of the element "div2" to 150. The choice panel is swapped for the search panel.
            DrpKeyWord.Visible = true;
            TxtFreeSearch.Visible = false;
            DrpKeyWord.UpdateAfterCallBack = true;
            TxtFreeSearch.UpdateAfterCallBack = true;
            Anthem.Manager.AddScriptForClientSideEval("document.getElementById('div2').style.height = '150';");
            PnlLstChoices.Visible = false;
            PnlSearch.Visible = true;
            PnlLstChoices.UpdateAfterCallBack = true;
            PnlSearch.UpdateAfterCallBack = true;
            
            // Loads results for the keyword already selected. Save is shown and free execution
            // hidden, because the results are ready to be picked.
            Objects.Commun.Commun.DataTransforme(CommunManager.ReferencielsList("AllKey", DrpKeyWord.SelectedValue), QuestionDataTmp);
            FillGridViewSearch();
            ImgBtnCancelSerachKeyWord.Visible = true;
            ImgBtnSaveSerachKeyWord.Visible = true;
            ImgBtnExecuteFreeSearch.Visible = false;
            ImgBtnCancelSerachKeyWord.UpdateAfterCallBack = true;
            ImgBtnSaveSerachKeyWord.UpdateAfterCallBack = true;
            ImgBtnExecuteFreeSearch.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Choix d'annuler la saisie du mots clés
        /// </summary>
        protected void ImgBtnCancelSerachKeyWord_Click(object sender, ImageClickEventArgs e)
        {
            // Returns to the choice list and empties the buffer, so no search result reaches the
            // question.
            PnlLstChoices.Visible = true;
            PnlSearch.Visible = false;
            PnlLstChoices.UpdateAfterCallBack = true;
            PnlSearch.UpdateAfterCallBack = true;
            QuestionDataTmp.Clear();
        }

        /// <summary>
        /// Sauvegarder la recherche sur le mots clés
        /// </summary>
        protected void ImgBtnSaveSerachKeyWord_Click(object sender, ImageClickEventArgs e)
        {
            // Copies the results marked Selected into the question, skipping those Contains
            // reports as present. Sequences restart at 0 and count only selected items. Example:
            // items 2 and 4 of five selected get sequences 0 and 1.
            PnlLstChoices.Visible = true;
            PnlSearch.Visible = false;
            PnlLstChoices.UpdateAfterCallBack = true;
            PnlSearch.UpdateAfterCallBack = true;
            int seq = 0;
            foreach (FormDataChoice FormDataChoice in QuestionDataTmp)
            {
                if (((QuestionChoice)FormDataChoice).Selected)
                {
                    ((QuestionChoice)FormDataChoice).SequenceChoice = seq;
                    if (!QuestionData.Contains(FormDataChoice))
                    {
                        QuestionData.Add(FormDataChoice);
                    }
                    seq++;
                }
            }
            FillLstChoice();
            BindData();
        }

        /// <summary>
        /// Choix d'affichage de la zone de recherche libre
        /// </summary>
        protected void ImgBtnFreeSearch_Click(object sender, ImageClickEventArgs e)
        {
            // Shows the free-text query box. Client script sets the height of "div2" to 0. The
            // buffer is emptied so the grid starts blank. Save stays hidden until a query has run.
            DrpKeyWord.Visible = false;
            TxtFreeSearch.Visible = true;
            ImgBtnExecuteFreeSearch.Visible = true;
            DrpKeyWord.UpdateAfterCallBack = true;
            TxtFreeSearch.UpdateAfterCallBack = true;
            Anthem.Manager.AddScriptForClientSideEval("document.getElementById('div2').style.height = '0';");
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
        /// Changement d'état de la case à celle défilée sur la grille
        /// </summary>
        protected void chkSelect_OnCheckedChanged(object sender, EventArgs e)
        {
            // Sets the header box to checked only when IsAllChecked finds every row checked, then
            // rebinds the grid.
            CheckBox chkSelectAll = null; 
            chkSelectAll = (CheckBox)GVResults.HeaderRow.FindControl("chkSelectAll");
            if (chkSelectAll != null)
            { 
                chkSelectAll.Checked = IsAllChecked();
            }
            FillGridViewSearch();
        }

        /// <summary>
        /// Changement d'état de la case Sélectionner tout
        /// </summary>
        protected void chkSelectAll_CheckedChanged(object sender, EventArgs e)
        {
            // Applies the header state to every buffer item's Selected flag. DataBind recreates
            // the header row, so the box is looked up again and its state re-applied after the
            // rebind.
            AnthemExtensions.CheckBox chkSelectAll = null;
            chkSelectAll = (AnthemExtensions.CheckBox)GVResults.HeaderRow.FindControl("chkSelectAll");
            bool blnChecked = false;
            if (chkSelectAll != null)
            {
                if (chkSelectAll.Checked)
                {
                    blnChecked = true;
                }
                else
                {
                    blnChecked = false; 
                }
                foreach (FormDataChoice data in QuestionDataTmp)
                {
                    ((QuestionChoice)data).Selected = chkSelectAll.Checked ;
                }
            }
            FillGridViewSearch();
            chkSelectAll = (AnthemExtensions.CheckBox)GVResults.HeaderRow.FindControl("chkSelectAll");
            if (chkSelectAll != null)
            {
                chkSelectAll.Checked = blnChecked;
            }
            if (chkSelectAll != null)
            {
                chkSelectAll.UpdateAfterCallBack = true;
            }
        }

        /// <summary>
        /// Sélection du choix sur la grille de recherche libre
        /// </summary>
        protected void GVResults_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Copies the selected row's checkbox state into the buffer item at the same index.
            // This relies on grid rows matching QuestionDataTmp positions.
            AnthemExtensions.CheckBox chkSelect = null; 
            GVResults.SelectedIndex = e.NewSelectedIndex;
            if (GVResults.SelectedDataKey != null)
            { 
                chkSelect = ((AnthemExtensions.CheckBox)(GVResults.Rows[GVResults.SelectedIndex].FindControl("chkSelect")));
            }
            if (chkSelect != null)
            {
                ((QuestionChoice)QuestionDataTmp[e.NewSelectedIndex]).Selected = chkSelect.Checked; 
            }
            ((Anthem.CheckBox)chkSelect).UpdateAfterCallBack = true;
            FillGridViewSearch(); 
        }
  
        /// <summary>
        /// Trier la grille de recherch selon les critéres selectionnés
        /// </summary>
        protected void GVResults_Sorting(object sender, GridViewSortEventArgs e)
        {
            // Sort direction alternates and is kept in Session. The first sort sets Ascending,
            // then flips it, so it runs Descending; the next sort runs Ascending.
            if (Session["RefSortDirection"] == null)
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }

            if (Session["RefSortDirection"].ToString().Equals (SortDirection.Ascending.ToString ()))
            {
                Session["RefSortDirection"] = SortDirection.Descending.ToString(); 
            }
            else
            { 
                Session["RefSortDirection"] = SortDirection.Ascending.ToString(); 
            } 
            Session["SortExpression"] = e.SortExpression;
            // The buffer itself is reordered by the chosen expression, then the grid is rebound
            // from it.
            QuestionDataTmp.QuestionChoiceSort(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString());
            FillGridViewSearch(); 
        }

        /// <summary>
        /// Affectation de la propriété lors de rendu de la grille
        /// </summary>
        protected void GVResults_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Puts the row index into each row checkbox's CommandArgument and adds the theme's row
            // attributes.
            AnthemExtensions.CheckBox chkSelect = (AnthemExtensions.CheckBox)e.Row.FindControl("chkSelect");
            if (chkSelect != null)
            {
                chkSelect.CommandArgument = e.Row.RowIndex.ToString();
            }
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
        }

        /// <summary>
        /// Enregister et transféré la valeur sélectionnée par defaut à chaque panel embed dans le composant
        /// </summary>
        protected void ImgBtnSaveDefaultValue_Click(object sender, ImageClickEventArgs e)
        {
            // Each Area1 control writes its default-value picks back through GetQuestionList, then
            // the preview is rebuilt.
            foreach (RadDockableObject D in RDM.DockableObjects)
            {
                ASP.modules_projects_controls_questionlibrary_area_ascx AreaControl = (ASP.modules_projects_controls_questionlibrary_area_ascx)D.FindControl("Area1");

                if (AreaControl != null)
                {
                    ((Modules_Projects_Controls_QuestionLibrary_Area)AreaControl).GetQuestionList();
                } 
            }
            BindData();
        }

        /// <summary>
        /// Annuler la saisie de la valeur pré sélectionné par défaut
        /// </summary>
        protected void ImgBtnCancelDefaultValue_Click(object sender, ImageClickEventArgs e)
        {
            // Rebuilding from QuestionData redraws the preview from the stored values, dropping
            // picks that were not saved.
            BindData();
        }

        /// <summary>
        /// Mettre le premier caractére de chaque choix en majuscule et les autres caractéres en minuscule
        /// </summary>
        protected void ImgBtnUpperFirst_Click(object sender, ImageClickEventArgs e)
        {
            // Lowercases each label, then uppercases its first character, and writes the result
            // into the matching QuestionData position. Example: "hELLO wORLD" becomes "Hello
            // world".
            int i = 0; 
            string FirstChar;
            foreach (ListItem lst in lstChoice.Items)
            {
                lst.Text = lst.Text.ToLower ();
                FirstChar = lst.Text.Substring(0,1).ToUpper ();
                lst.Text = lst.Text.Remove (0,1);
                lst.Text = lst.Text.Insert(0, FirstChar);
                    
                ((QuestionChoice)QuestionData[i]).ChoiceLabel = lst.Text ;
                i++;
            }
            lstChoice.UpdateAfterCallBack = true;
            BindData(); 
        }

        /// <summary>
        /// Mettre les choix en minuscule
        /// </summary>
        protected void ImgBtnLower_Click(object sender, ImageClickEventArgs e)
        {
            // Lowercases each label and mirrors it into QuestionData at the same index.
            int i = 0; 
            foreach (ListItem lst in lstChoice.Items)
            {
                lst.Text = lst.Text.ToLower();
                ((QuestionChoice)QuestionData[i]).ChoiceLabel = lst.Text ;
                i++;
            }
            lstChoice.UpdateAfterCallBack = true;
            BindData(); 
        }
 
        /// <summary>
        /// Mettre les choix en majuscule
        /// </summary>
        protected void ImgBtnUpper_Click(object sender, ImageClickEventArgs e)
        {
            // Uppercases each label and mirrors it into QuestionData at the same index.
            int i = 0;
            foreach (ListItem lst in lstChoice.Items)
            {
                lst.Text = lst.Text.ToUpper();
                ((QuestionChoice)QuestionData[i]).ChoiceLabel = lst.Text;
                i++;
            }
            lstChoice.UpdateAfterCallBack = true;
            BindData(); 
        }

        /// <summary>
        /// Enregistrer le tri sens descendant
        /// </summary>
        protected void ImgBtnSortDesc_Click(object sender, ImageClickEventArgs e)
        {
            // Sorts the list and the choices by label, then renumbers SequenceChoice from 1.
            // Example: three choices get 1, 2, 3. The entry box is cleared because the selection
            // no longer applies.
            Objects.Commun.Commun.SortLst(lstChoice, false);
            QuestionData.QuestionChoiceSort(SortDirection.Ascending.ToString (), "ChoiceLabel");
            for (int i = 0; i < QuestionData.Count; i++)
            {
                ((QuestionChoice)QuestionData[i]).SequenceChoice = i + 1;
            }
            lstChoice.UpdateAfterCallBack = true;
            TxtNewChoice.Text = "";
            TxtNewChoice.UpdateAfterCallBack = true;
            BindData(); 
        }

        /// <summary>
        /// Enregistrer le tri sens ascendant
        /// </summary>
        protected void ImgBtnSortAsc_Click(object sender, ImageClickEventArgs e)
        {
            // Sorts the list and the choices by label, then renumbers SequenceChoice from 1, so
            // the stored sequence matches the new order. The entry box is cleared.
            Objects.Commun.Commun.SortLst(lstChoice, true);
            QuestionData.QuestionChoiceSort(SortDirection.Descending.ToString (), "ChoiceLabel");
            for (int i = 0; i < QuestionData.Count; i++)
            {
                ((QuestionChoice)QuestionData[i]).SequenceChoice = i + 1;
            }
            lstChoice.UpdateAfterCallBack = true;
            TxtNewChoice.Text = "";
            TxtNewChoice.UpdateAfterCallBack = true ;
            BindData(); 
        }

        /// <summary>
        /// Changement du return à la ligne
        /// </summary>
        protected void RbtReturnToLigne_SelectedIndexChanged(object sender, EventArgs e)
        {
            // BindData reads the return-to-line radio into the preview.
            BindData(); 
        }

        /// <summary>
        /// methode pour executer la requete
        /// </summary>
        protected void ImgBtnExecuteRequest_Click(object sender, ImageClickEventArgs e)
        {
            try
            {
                // The request runs only when its uppercased text contains "SELECT" and none of
                // "DELETE", "INSERT", "UPDATE" or "DROP". This is a substring test, so "select
                // updated from t" is refused.
                if (!TxtRequest.Text.ToUpper().Contains("DELETE") && !TxtRequest.Text.ToUpper().Contains("INSERT") && !TxtRequest.Text.ToUpper().Contains("UPDATE") && !TxtRequest.Text.ToUpper().Contains("DROP") && TxtRequest.Text.ToUpper().Contains("SELECT"))
                {
                    // The request is stored on the question, the current choices are cleared, and
                    // ExecuteFreeRequest refills them. The list and preview are then rebuilt.
                    QuestionData.QuestionRequest = TxtRequest.Text;
                    QuestionData.Clear();
                    QuestionData.ExecuteFreeRequest();
                    FillLstChoice();
                    BindData();
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.MsgFailedExecuteRequest);
                }
            }
            catch (Exception ex)
            {
                // Any exception is shown to the user as an alert with its message.
                MessageManager.AlertMsg(ex.Message);
            }
        }

        /// <summary>
        /// methode pour executer la recherche libre
        /// </summary>
        protected void ImgBtnExecuteFreeSearch_Click(object sender, ImageClickEventArgs e)
        {
            try
            {
                // Applies the same keyword test as the request button. The query runs against the
                // buffer, and QuestionRequest is reset afterwards so the buffer does not keep it.
                // The grid is then shown with save and cancel.
                if (!TxtFreeSearch.Text.ToUpper().Contains("DELETE") && !TxtFreeSearch.Text.ToUpper().Contains("INSERT") && !TxtFreeSearch.Text.ToUpper().Contains("UPDATE") && !TxtFreeSearch.Text.ToUpper().Contains("DROP") &&  TxtFreeSearch.Text.ToUpper().Contains("SELECT"))
                {
                    Anthem.Manager.AddScriptForClientSideEval("document.getElementById('div2').style.height = '150';");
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
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.MsgFailedExecuteRequest);
                }
            }
            catch (Exception ex)
            {
                // On failure, the free-search layout from ImgBtnFreeSearch_Click is restored. The
                // box still holds the query text if the failure happened before the text was
                // cleared.
                MessageManager.AlertMsg(ex.Message);
                DrpKeyWord.Visible = false;
                TxtFreeSearch.Visible = true;
                ImgBtnExecuteFreeSearch.Visible = true;
                DrpKeyWord.UpdateAfterCallBack = true;
                TxtFreeSearch.UpdateAfterCallBack = true;
                Anthem.Manager.AddScriptForClientSideEval("document.getElementById('div2').style.height = '0';");
                PnlLstChoices.Visible = false;
                PnlSearch.Visible = true;
                PnlLstChoices.UpdateAfterCallBack = true;
                ImgBtnExecuteFreeSearch.UpdateAfterCallBack = true;
                PnlSearch.UpdateAfterCallBack = true;
                ImgBtnCancelSerachKeyWord.Visible = true;
                ImgBtnSaveSerachKeyWord.Visible = false;
                ImgBtnCancelSerachKeyWord.UpdateAfterCallBack = true;
                ImgBtnSaveSerachKeyWord.UpdateAfterCallBack = true;
            }
        }

        /// <summary>
        /// Typed access to the profile. Its Culture feeds the list loaders, and its Theme is passed
        /// to SetSginToRDM and RowAddAttributes.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return ((ProfileCommon)this.Context.Profile);
            }
        }

        /// <summary>
        /// Typed access to the running application instance, cast from the HTTP context.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        #endregion

    }
}
