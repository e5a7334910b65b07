/*
 * Shows the question library in a paged, filterable and sortable grid, and keeps all of its state
 * in session: the full list, the filtered view, the filter and sort settings, the selected row and
 * page, and the selected question's code and label. On first load it fetches the full list, puts
 * the stored filter back into the filter boxes and applies it again, then sorts and binds the
 * result. Most actions end in InitializeSession, which restores the page, selects a row and copies
 * that question's code and label into session, where web part consumers read them through the
 * connection provider. Add, delete and duplicate reload the full list and run the filter again,
 * and SetNewIndexs turns the stored code back into a row and a page so the selection follows the
 * question. Export turns the filtered view and the filter texts into edition data and opens an
 * export options window.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Projects;
using Objects.Commun;
using Anthem;
using skmMenu;
using Objects.Editions;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_QuestionLibraryList : System.Web.UI.UserControl, IPartageQuestionCode
    {
        /// <summary>
        /// Casts the request's profile to the typed profile so that Culture and Theme can be read
        /// for lookups, menu rights and exports.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #region Proprietes
        /// <summary>
        /// The filtered and sorted view that the grid is bound to, kept in session so it lasts
        /// across postbacks and callbacks. The getter never returns null: if the entry is missing
        /// or was set to null, it stores a new empty list and returns that.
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
        /// Label of the selected question, written by InitializeSession and used in the delete
        /// confirmation text. Reads as an empty string when nothing is stored.
        /// </summary>
        public string QuestionLabel
        {
            get
            {
                if (Session["P_QuestionLabel"] != null)
                {
                    return Session["P_QuestionLabel"].ToString();
                }
                return "";
            }
            set
            {
                Session["P_QuestionLabel"] = value;
            }
        }

        /// <summary>
        /// Code of the selected question. SetNewIndexs searches CurrentViewList for this code to
        /// find the row and page to select, so setting it before filtering again moves the
        /// selection to that question.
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
        /// Hands this control to the web part connection named "FournisseurConsommateur", so a
        /// consumer reads QuestionCode and QuestionLabel from the shared session entries.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public IPartageQuestionCode IPartageQuestionCode()
        {
            return this;
        }
        #endregion

        #region PageLoad

        //Chargement de la page
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, unlike the one-time setup below.
            AddSabierToControls();
            if (!IsPostBack)
            {
                // The page size comes from the "03" application parameter. It must be set before
                // filtering because SetNewIndexs divides by it to find the page and row.
                GVQuestionLibrary.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);                
                InitializeSessionList();
                // Must run before FilterGVQuestionLibrary, because that method copies the text
                // boxes into the stored filter. Restoring the boxes first applies the previous
                // filter again instead of wiping it with empty boxes.
                PositionFilterGVQuestionLibrary();
                FilterGVQuestionLibrary();
                FillMenu();
                // Applies the user's rights for the question library treatment to the menu items
                // that FillMenu has just built.
                Commun.AuthorizationMenuContextuel(MQuestionLibrary, (int)Commun.CommandName.Edit, Commun.QUESTIONLIBRARYTREAT, this.Page.User.Identity.Name, Profile.Culture);
                InitializeGlobalisation();
            }
        }

        #endregion

        #region CodeInitializeSabierControls
        //Initialiser les events des ImageButton
        private void AddSabierToControls()
        {
            Commun.AddSurvol(this.ImgBtnExport);
            Commun.AddSurvol(this.ImgBtnSuiv);
            Commun.AddSurvol(this.ImgBtnPrés);
            Commun.AddSurvol(this.ImgBtnDebut);
            Commun.AddSurvol(this.ImgBtnFin);
            Commun.AddSurvol(this.ImgBtnNextPage);
            Commun.AddSurvol(this.ImgBtnPrevPage);
            Commun.AddSurvol(this.ImgBtnFilter0);
            Commun.AddSurvol(this.ImgBtnFilter1);
            Commun.AddSurvol(this.ImgBtnFilter2);
            Commun.AddSurvol(this.ImgBtnFilter3);
        }
        #endregion

        #region InitializeGlobalisation
        //Globalisation
        private void InitializeGlobalisation()
        {
            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            // Header texts are set by column position, so reordering the grid's columns means
            // updating these indexes, the ones in LstQuestionFilter and the hidden columns 0 and 1
            // together.
            GVQuestionLibrary.Columns[2].HeaderText = Resources.Projects.LblCode;
            GVQuestionLibrary.Columns[3].HeaderText = Resources.Projects.LblQuestionLabel;
            GVQuestionLibrary.Columns[4].HeaderText = Resources.Projects.LblResponseDataType;
            GVQuestionLibrary.Columns[5].HeaderText = Resources.Projects.LblProjet;
            GVQuestionLibrary.Columns[6].HeaderText = Resources.Projects.LblRequiredResponseLabel;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
      
            // The first two columns start hidden and become visible only if one of the user's
            // treatment authorizations has the code "UPDATE". A repeated "UPDATE" entry just sets
            // them visible again.
            GVQuestionLibrary.Columns[0].Visible = false;
            GVQuestionLibrary.Columns[1].Visible = false;
            
            List<Objects.Users.TreatmentAuthorization> lstAuthorization = new List<Objects.Users.TreatmentAuthorization>();
            lstAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Commun.QUESTIONLIBRARYTREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization objTreatAutho in lstAuthorization)
            {
                if (objTreatAutho.AuthorizationCode == "UPDATE")
                {
                    GVQuestionLibrary.Columns[0].Visible = true;
                    GVQuestionLibrary.Columns[1].Visible = true;
                }
            }
            // Binds again so the new header texts and column visibility reach the rendered grid.
            GVQuestionLibrary.DataBind();
            
        }
        #endregion

        #region FillGrid
        //Binder les données du CurrentViewList sur le grid
        private void BindData()
        {
            GVQuestionLibrary.DataSource = CurrentViewList;
            GVQuestionLibrary.DataBind();
            // Flags the grid to be rendered again after an Anthem callback, so rebinding during a
            // callback shows on the client.
            GVQuestionLibrary.UpdateAfterCallBack = true;
        }
        
        //Remplir GVQuestionLibrary
        public void FillGVQuestionLibrary()
        {
            // Binding comes first so PageCount reflects the new view. SetNewIndexs then finds the
            // stored QuestionCode in that view, and InitializeSession selects its row on its page.
            // If the code is absent, the previous row and page indexes are reused and brought back
            // into range by InitializeSession.
            BindData();
            SetNewIndexs();
            // The unboxing cast needs "QuestionLibraryCurrentIndex" to already hold an int in
            // session.
            InitializeSession((int)Session["QuestionLibraryCurrentIndex"]);
            Commun.ShowScroll(GVQuestionLibrary, Unit.Pixel(1094), PnlFilter, TxtFilterRequiredResponseLabel, Unit.Pixel(130), 10);
            FillLblCurrentItem();
        }
        #endregion
        
        #region Menu
        //Remplir le Menu
        private void FillMenu()
        {
            Commun.SetStyleMnuCmd(MQuestionLibrary);
            // The top item is an image-only drop-down. Its four sub items carry the command names
            // that MQuestionLibrary_MenuItemClick switches on.
            MQuestionLibrary.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MQuestionLibrary.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MQuestionLibrary.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
            MQuestionLibrary.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
            MQuestionLibrary.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDuplicate, "Duplicate"));
        }
        
        #endregion

        #region GridVentsAndDatas
        protected void GVQuestionLibrary_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.AddToolTipToRow(e, 1, 0, Resources.Commun.MnuDelete, Resources.Commun.MnuEdit);
            Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Commun.AddImagesArguments(e);
        }

        protected void GVQuestionLibrary_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (GVQuestionLibrary.SelectedDataKey != null)
            {
                InitializeSession(GVQuestionLibrary.SelectedIndex);
            }
        }
        #endregion

        #region Filter
        //Positionner le Filter (L'utilisateur n'a plus besoin de cliquer sur le bouton filtrer)
        private void PositionFilterGVQuestionLibrary()
        {
            // Flag on the stored filter records whether a filter has been applied.
            // FilterGVQuestionLibrary sets it, so after the first filtering the boxes are refilled
            // from session on later first loads; otherwise they are cleared.
            if (((Objects.Projects.Question)Session["QuestionLibraryFilter"]).Flag)
            {
                TxtFilterQuestionCode.Text = ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).QuestionCode;
                TxtFilterQuestionLabel.Text = ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).QuestionLabel;
                TxtFilteResponseTypeLabel.Text = ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).ResponseTypeLabel;
                TxtFilterProjectLabel.Text = ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).ProjectLabel;
                TxtFilterRequiredResponseLabel.Text = ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).RequiredResponseLabel;                
            }
            else
            {
                TxtFilterQuestionCode.Text = "";
                TxtFilterQuestionLabel.Text = "";
                TxtFilteResponseTypeLabel.Text = "";
                TxtFilterProjectLabel.Text = "";
                TxtFilterRequiredResponseLabel.Text = "";                
            }
        }

        //Filter GVQuestionLibrary
        private void FilterGVQuestionLibrary()
        {
            ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).Flag = true;
            ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).QuestionCode = TxtFilterQuestionCode.Text;
            ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).QuestionLabel = TxtFilterQuestionLabel.Text;
            ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).ResponseTypeLabel = TxtFilteResponseTypeLabel.Text;

            ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).ProjectLabel = TxtFilterProjectLabel.Text;
            ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).RequiredResponseLabel = TxtFilterRequiredResponseLabel.Text;

            // FindAll builds a new list from the full session list, so sorting CurrentViewList
            // leaves "QuestionLibraryList" in the order it was fetched. Sorting comes before
            // filling because SetNewIndexs needs the final order to compute the selected row's
            // page.
            CurrentViewList = ((List<Question>)Session["QuestionLibraryList"]).FindAll(PrdicateFilter);
            SortData();
            FillGVQuestionLibrary();
        }

        //Prédicate pour filter utiliser par la méthode FindAll
        private bool PrdicateFilter(Question obj)
        {
            // A question is kept only when none of the five Commun.IsEquals checks against the
            // filter boxes returns true. The first check that returns true rejects the question
            // without running the rest.
            if (Commun.IsEquals(TxtFilterQuestionCode, obj.QuestionCode))
                return false;
            if (Commun.IsEquals(TxtFilterQuestionLabel, obj.QuestionLabel))
                return false;
            if (Commun.IsEquals(TxtFilteResponseTypeLabel, obj.ResponseTypeLabel))
                return false;
            if (Commun.IsEquals(TxtFilterProjectLabel, obj.ProjectLabel))
                return false;
            if (Commun.IsEquals(TxtFilterRequiredResponseLabel, obj.RequiredResponseLabel))
                return false;
                        
            return true;
        }
        #endregion

        #region Sort Grid
        //Sort les données du GVQuestionLibrary
        protected void GVQuestionLibrary_Sorting(object sender, GridViewSortEventArgs e)
        {
            // Each sort click flips the stored direction, whichever column was clicked, and then
            // records the clicked column. SortData reads both back.
            if(((Objects.Projects.Question)Session["QuestionLibraryFilter"]).SortedDirection == (System.Web.UI.WebControls.SortDirection.Ascending).ToString())
            {
                ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).SortedDirection=(System.Web.UI.WebControls.SortDirection.Descending).ToString();
            }
            else
            {
                ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).SortedDirection=(System.Web.UI.WebControls.SortDirection.Ascending).ToString();        
            }
            ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).SortColumn = e.SortExpression;
            // After sorting again, SetNewIndexs finds the selected question's new position, so the
            // selection follows the question rather than staying on the same row number.
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)(Session["QuestionLibraryCurrentIndex"]));
        }
        #endregion

        #region Export
        //Exportation de la liste des questions.
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Uses CurrentViewList, so only the filtered questions are exported, in grid order.
            List<EditionData> _lstEditionData = QuestionListEdition(CurrentViewList);

            //Récupération des informations par rapport aux filters.
            List<EditionFilter> _lstEditionFilter = LstQuestionFilter();

            //Initialisation des propriétés du rapport.
            Edition.InitDataExport(GetTitle(), _lstEditionData, _lstEditionFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVQuestionLibrary;
            // An empty view shows a message instead of opening the export options window.
            if (_lstEditionData.Count != 0)
            {
                Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Clears the user's earlier generated files before building the name, so each call has
        /// that side effect. The name is the login, an underscore, then the page title from two
        /// characters after its last colon. For example, in the title "Projects : Questions" the
        /// ':' is at 9, Substring(11) gives "Questions", and the name is the login followed by
        /// "_Questions".
        /// </summary>
        private string GetFileName()
        {
            //appel de la méthode qui enlève tout les fichiers générés 
            //précedemment d'un utilisateur donné dn params
            Commun.ClearTemp(this.Page.User.Identity.Name);
            //récupére le nom de l'utilisateur en cours + le nom de la page
            //utilisé par le crystal report 
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            // Maps the report file under the site path held in session to a physical path on the
            // server.
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/QuestionLibrarysList.rpt");
        }

        private string GetTitle()
        {
            // The title is the reference label whose key is the treatment code followed by "01",
            // looked up in the user's culture.
            string _strTreatment = Commun.QUESTIONLIBRARYTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", _strTreatment, "SIMEDITION", Profile.Culture);
        }

        private List<EditionFilter> LstQuestionFilter()
        {
            List<EditionFilter> _lstEditionFilter = new List<EditionFilter>();

            // Each entry pairs a column header with the text of the matching filter box, in the
            // same order as the data fields built by QuestionListEdition.
            _lstEditionFilter.Add(new EditionFilter(GVQuestionLibrary.Columns[2].HeaderText, TxtFilterQuestionCode.Text));
            _lstEditionFilter.Add(new EditionFilter(GVQuestionLibrary.Columns[3].HeaderText, TxtFilterQuestionLabel.Text));
            _lstEditionFilter.Add(new EditionFilter(GVQuestionLibrary.Columns[4].HeaderText, TxtFilteResponseTypeLabel.Text));
            _lstEditionFilter.Add(new EditionFilter(GVQuestionLibrary.Columns[5].HeaderText, TxtFilterProjectLabel.Text));
            _lstEditionFilter.Add(new EditionFilter(GVQuestionLibrary.Columns[6].HeaderText, TxtFilterRequiredResponseLabel.Text));
   
            return _lstEditionFilter;
        }

        /// <summary>
        /// Création liste du Data pour l'édition
        /// </summary>
        public List<EditionData> QuestionListEdition(List<Question> lstData)
        {
            // Builds one EditionData per question, in list order. Fields 1 to 5 mirror the five
            // grid columns and field 10 carries the user's theme. An empty input gives an empty
            // list.
            List<EditionData> lstEditionData = new List<EditionData>();
            EditionData _objEditionData;

            foreach (Question _objQuestion in lstData)
            {
                _objEditionData = new EditionData();

                _objEditionData.DataField1 = _objQuestion.QuestionCode;
                _objEditionData.DataField2 = _objQuestion.QuestionLabel;
                _objEditionData.DataField3 = _objQuestion.ResponseTypeLabel;
                _objEditionData.DataField4 = _objQuestion.ProjectLabel;
                _objEditionData.DataField5 = _objQuestion.RequiredResponseLabel;              
                _objEditionData.DataField10 = Profile.Theme;

                lstEditionData.Add(_objEditionData);
            }
            return lstEditionData;
        }
        #endregion

        #region Intialise session for filter (redirection)
        /// <summary>
        /// Selects row value on the stored page and saves the selection to session. A stored page
        /// index at or beyond PageCount is replaced by the grid's current page index, so a view
        /// that shrank after filtering or deletion still lands on a valid page.
        /// </summary>
        private void InitializeSession(int value)
        {
            // An index beyond the rows of the current page falls back to the first row. This
            // covers the last page holding fewer rows than the stored index, and an empty grid
            // where Rows.Count is 0.
            //Vérifier PageIndex
            if (((int)Session["QuestionLibraryCurrentPageIndex"]) < GVQuestionLibrary.PageCount)
                GVQuestionLibrary.PageIndex = ((int)Session["QuestionLibraryCurrentPageIndex"]);
            else
                Session["QuestionLibraryCurrentPageIndex"] = GVQuestionLibrary.PageIndex;
            // This bind applies the restored page, so Rows.Count below counts that page's rows.
            BindData();
            if (value >= GVQuestionLibrary.Rows.Count)
                value = 0;
            GVQuestionLibrary.SelectedIndex = value;
            //Sauvegarder les valeurs
            Session["QuestionLibraryCurrentIndex"] = value;
            // The second bind makes SelectedDataKey reflect the SelectedIndex just set, before the
            // code and label are read from it.
            BindData();
            // Without a selected key, the code and label become empty strings, so PrdicateKey will
            // then match only a question whose code is empty.
            if (GVQuestionLibrary.SelectedDataKey != null)
            {
                QuestionCode = GVQuestionLibrary.SelectedDataKey["QuestionCode"].ToString();
                QuestionLabel = GVQuestionLibrary.SelectedDataKey["QuestionLabel"].ToString();
            }
            else
            {
                QuestionCode = "";
                QuestionLabel = "";
            }
            FillLblCurrentItem();
        }

        //Initialiser Session("QuestionLibraryList")
        private void InitializeSessionList()
        {
            // Fetches every question ("All") in the user's culture. Add, delete and duplicate call
            // this again so the view matches the stored data.
            Session["QuestionLibraryList"] = BLL.ProjectManager.QuestionsList("All", "", Profile.Culture);
        }

        //Avoir le filter de Label
        private string GetFilterLabel()
        {
            return "";
        }

        //Avoir le Filter pour l'Export PDF
        private string GetFilterLabelForPDF()
        {
            return "";
        }

        #endregion

        #region Menu Events Handler
        //Les événements du MQuestionLibrary
        protected void MQuestionLibrary_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                //Ajout d'un nouvel enregistrement    
                case "New":
                    // Opens the new-question window by writing a script straight into the
                    // response.
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/QuestionLibraryNew.aspx\",'QuestionLibraryNew','left=300,top=50,width=460,height=615,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");                    
                    break;

                //Modification du GVQuestionLibrary selectionné
                case "Edit":
                    if (GVQuestionLibrary.SelectedDataKey != null)
                    {
                        // The window gets the selected code from the QuestionCode session entry,
                        // which InitializeSession keeps in step with the grid selection.
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/QuestionLibraryEdit.aspx?QuestionCode=" + QuestionCode + "\",'QuestionLibraryEdit','left=300,top=50,width=460,height=615,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }
                    break;

                case "Delete":
                    if (GVQuestionLibrary.SelectedDataKey != null)
                    {
                        // Commun.GetIndex turns the stored row index into the position used on
                        // CurrentViewList. The bounds check skips the action when that position is
                        // past the end.
                        int _intHowItWas = Commun.GetIndex(GVQuestionLibrary, (int)Session["QuestionLibraryCurrentIndex"]);
                        if (CurrentViewList.Count > _intHowItWas)
                        {
                            Question _objQuestion = new Question();
                            _objQuestion = CurrentViewList[_intHowItWas];

                            // A question that QuestionIsUsed reports as used is refused with a
                            // message. Otherwise deletion waits for the user's confirmation:
                            // QuestionsDelete is passed as the delegate, and "#1" in the message
                            // is replaced by the selected label.
                            if (!_objQuestion.QuestionIsUsed("QUESTIONCODE"))
                            {
                                BLL.Delegate _del;
                                _del = new BLL.Delegate(QuestionsDelete);
                                BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", this.QuestionLabel), _del);
                            }
                            else
                            {
                                BLL.MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                            }
                        }
                    }
                    break;
                case "Duplicate":
                    if (GVQuestionLibrary.SelectedDataKey != null)
                    {
                        int _intHowItWas = Commun.GetIndex(GVQuestionLibrary, (int)Session["QuestionLibraryCurrentIndex"]);
                        if (CurrentViewList.Count > _intHowItWas)
                        {
                            Question _objQuestion = new Question();
                            _objQuestion = CurrentViewList[_intHowItWas];
                            // The value returned by QuestionClone becomes the selected code. After
                            // the list is reloaded and filtered again, SetNewIndexs selects the
                            // copy on whatever page it sorts to.
                            this.QuestionCode=_objQuestion.QuestionClone();
                            InitializeSessionList();
                            PositionFilterGVQuestionLibrary();
                            FilterGVQuestionLibrary();
                        }
                    }
                    break;
            }
        }
        #endregion

        #region Delete questions
        private void QuestionsDelete()
        {
            // Works out the list position from session instead of taking it from the caller, so it
            // deletes whichever row is selected when it runs.
            int _intHowItWas = Commun.GetIndex(GVQuestionLibrary, (int)Session["QuestionLibraryCurrentIndex"]);
            if (CurrentViewList.Count > _intHowItWas)
            {
                Question _objQuestion = new Question();
                _objQuestion = CurrentViewList[_intHowItWas];
                _objQuestion.QuestionDelete("QuestionCode");
                //TRACE
                string _strMessage;
                _strMessage = Resources.Projects.LblCode + " :" + _objQuestion.QuestionCode + ", " + Resources.Projects.LblQuestionLabel + " :" + _objQuestion.QuestionLabel + ", " + Resources.Projects.LblResponseDataType + " :" + _objQuestion.ResponseTypeLabel + ", " + Resources.Projects.LblProjet + " :" + _objQuestion.ProjectLabel + ", " + Resources.Projects.LblRequiredResponseLabel + " :" + _objQuestion.RequiredResponseLabel;
                // Records a trace listing the deleted question's fields and its project code,
                // taken from the object read out of the view before reloading.
                Commun.CreateTrace("7", "1", _strMessage, _objQuestion.ProjectCode, "", "", "");
                // Moves the stored row up by one so the selection lands on the row before the
                // deleted one; row 0 stays 0. If the deleted code is gone from the reloaded list,
                // SetNewIndexs finds nothing and InitializeSession uses this adjusted index.
                if ((int)Session["QuestionLibraryCurrentIndex"] > 0)
                    Session["QuestionLibraryCurrentIndex"] = (int)Session["QuestionLibraryCurrentIndex"] - 1;
                InitializeSessionList();
                PositionFilterGVQuestionLibrary();
                FilterGVQuestionLibrary();
            }      
        }

        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton _btnEdit = (Anthem.ImageButton)sender;

            // Only clicks within 15 pixels of the image's top left corner, on both axes, are
            // handled; other clicks are ignored.
            if ((e.X < 15) && (e.Y < 15) && _btnEdit != null)
            {
                //Sélectionner la ligne cliquée
                InitializeSession(Convert.ToInt32(_btnEdit.CommandArgument));
                // Opens the edit window through script run after the Anthem callback, using the
                // code that InitializeSession has just stored.
                Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/QuestionLibraryEdit.aspx?QuestionCode=" + QuestionCode + "\",'QuestionLibraryEdit','left=300,top=50,width=460,height=630,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
        }

        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton _btnDelete = (Anthem.ImageButton)sender;

            if ((e.X < 15) && (e.Y < 15) && _btnDelete != null)
            {
                //Sélectionner la ligne cliquée
                InitializeSession(Convert.ToInt32(_btnDelete.CommandArgument));
                // Runs the same checks as the menu's Delete, after first selecting the row parsed
                // from the button's CommandArgument.
                int _intHowItWas = Commun.GetIndex(GVQuestionLibrary, (int)Session["QuestionLibraryCurrentIndex"]);
                if (CurrentViewList.Count > _intHowItWas)
                {
                    Question _objQuestion = new Question();
                    _objQuestion = CurrentViewList[_intHowItWas];

                    if (!_objQuestion.QuestionIsUsed("QUESTIONCODE"))
                    {
                        BLL.Delegate _del;
                        _del = new BLL.Delegate(QuestionsDelete);
                        BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", this.QuestionLabel), _del);
                    }
                    else
                    {
                        BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                    }
                }
            }
        }

        #endregion

        #region Gestionnaire d'événements pour les boutons de pagination
        protected void GVQuestionLibrary_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Selects the new row directly and saves it to session through InitializeSession.
            InitializeSession(e.NewSelectedIndex);
        }

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Applies all five filter boxes at once, not only the one next to this button.
            FilterGVQuestionLibrary();
        }

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // The page buttons only change the stored page index. FillPageGrid applies it through
            // InitializeSession, which falls back to the grid's current page if the index is out
            // of range.
            if ((int)Session["QuestionLibraryCurrentPageIndex"] != 0)
            {
                Session["QuestionLibraryCurrentPageIndex"] = (int)Session["QuestionLibraryCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // On the last page (PageCount - 1) this click does nothing.
            if ((int)Session["QuestionLibraryCurrentPageIndex"] != GVQuestionLibrary.PageCount - 1)
            {
                Session["QuestionLibraryCurrentPageIndex"] = (int)Session["QuestionLibraryCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["QuestionLibraryCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection one row up within the current page only. At the first row, or
            // with no selection (-1), nothing happens and the page does not change.
            if (GVQuestionLibrary.SelectedIndex != 0 && GVQuestionLibrary.SelectedIndex != -1)
            {
                InitializeSession(GVQuestionLibrary.SelectedIndex - 1);
            }
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection down within the current page. At the last row it stops rather
            // than moving to the next page.
            if (GVQuestionLibrary.SelectedIndex != GVQuestionLibrary.Rows.Count - 1)
            {
                InitializeSession(GVQuestionLibrary.SelectedIndex + 1);
            }
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["QuestionLibraryCurrentPageIndex"] != GVQuestionLibrary.PageCount - 1)
            {
                // Jumps straight to the last page, unless it is already shown.
                Session["QuestionLibraryCurrentPageIndex"] = GVQuestionLibrary.PageCount - 1;
                FillPageGrid();
            }  
        }

        //Atualiser le Grid quand on change les pages
        private void FillPageGrid()
        {
            // Every page change selects the first row of the new page.
            InitializeSession(0);
            if (GVQuestionLibrary.Rows.Count == 0)
            {
                // With no rows the page index is shown unadjusted rather than one-based.
                LblStatus.Text = " Page : " + GVQuestionLibrary.PageIndex.ToString() + " / " + GVQuestionLibrary.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVQuestionLibrary.PageIndex + 1).ToString() + " / " + GVQuestionLibrary.PageCount.ToString();    
            }  
            FillLblCurrentItem();
        }
        #endregion

        #region Initialiser player current Index dans le Grid (Session) et remplir le label
        private void FillLblCurrentItem()
        {
            //Mettre à jour le Label qui indique l'item selectionné
            if (GVQuestionLibrary.Rows.Count > 0)
            {
                // The position is one-based over the whole view. For example, if GetIndex gives 12
                // and CurrentViewList holds 40 questions, the label ends "13 / 40".
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVQuestionLibrary, GVQuestionLibrary.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";    
            }
            //Actualiser le Label Status qui indique la page utilisée
            if (GVQuestionLibrary.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVQuestionLibrary.PageIndex.ToString() + " / " + GVQuestionLibrary.PageCount.ToString();
            }
            else
            {
                // For example, PageIndex 1 with 3 pages shows "Page : 2 / 3".
                LblStatus.Text = " Page : " + (GVQuestionLibrary.PageIndex + 1).ToString() + " / " + GVQuestionLibrary.PageCount.ToString();    
            }
        }
        #endregion

        #region Selected Index
        //Prédicate pour Key
        private bool PrdicateKey(Question obj)
        {
            // An exact, case-sensitive comparison with the stored selected code.
            if (obj.QuestionCode == QuestionCode)
                return true;
            else
                return false;
        }
        //Positionner les nouveaux index
        public void SetNewIndexs()
        {
            // FindIndex returns the position of the first question with the stored code, or -1.
            int _intIndex = CurrentViewList.FindIndex(PrdicateKey);
            //Positionner l'index et la page
            if (_intIndex != -1)
            {
                // For example, PageSize 10 and index 23 give row 3 on page 2, both zero-based.
                // When the code is not found, both session indexes keep their previous values.
                Session["QuestionLibraryCurrentIndex"] = _intIndex % GVQuestionLibrary.PageSize;
                Session["QuestionLibraryCurrentPageIndex"] = _intIndex / GVQuestionLibrary.PageSize;
            }
        }
        #endregion

        #region SortData
        private void SortData()
        {
            // Builds a QuestionCollection from the stored direction and column and uses it as the
            // comparer, sorting CurrentViewList in place.
            CurrentViewList.Sort(new QuestionCollection(((Objects.Projects.Question)Session["QuestionLibraryFilter"]).SortedDirection, ((Objects.Projects.Question)Session["QuestionLibraryFilter"]).SortColumn));
        }
        #endregion
    }
}
