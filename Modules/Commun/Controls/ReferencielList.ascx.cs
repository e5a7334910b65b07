/*
 * Shows, pages, filters, sorts, exports and edits the reference entries (Referenciel) of one
 * keyword, keeping all working state in session so it survives postbacks and Anthem callbacks. The
 * full list for the keyword sits in Session["ReferencielList"], the filtered and sorted subset in
 * CurrentViewList, and filter text plus sort settings in the Referenciel held in
 * Session["ReferencielFilter"]. The selection lives in Session["ReferencielCurrentIndex"] (row on
 * the page) and Session["ReferencielCurrentPageIndex"]. Data flows InitializeSessionList →
 * FilterGVReferenciels → SortData → FillGVReferenciels → InitializeSession, which copies the
 * selected row's Code and KeyWord to session. The filter object and both index entries are read
 * with direct casts, so they must already be in session before the first load.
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
using Objects.Editions;
using Resources;

namespace Modules.Commun.Controls
{
    public partial class Modules_Commun_Controls_ReferencielList : System.Web.UI.UserControl, Objects.Commun.IPartageReference
    {
        /// <summary>
        /// Typed profile of the current request; its Culture and Theme drive localized labels,
        /// authorization lookups, row styling and export data.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Controls bound from the .ascx markup; BindData marks the grid with UpdateAfterCallBack
        /// so Anthem sends it back after a callback.
        /// </summary>
        protected global::Anthem.ImageButton ImgBtnExport;
        protected global::Anthem.ImageButton ImgBtnDebut;
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        protected global::Anthem.ImageButton ImgBtnPrés;
        protected global::Anthem.ImageButton ImgBtnSuiv;
        protected global::Anthem.ImageButton ImgBtnNextPage;
        protected global::Anthem.ImageButton ImgBtnFin;
        protected global::Anthem.Label LblStatus;
        protected global::Anthem.Label LblSeparator;
        protected global::Anthem.Label LblNbrItem;
        protected global::skmMenu.Menu MReferenciels;
        protected global::Anthem.Panel PanelGVRefMenu;
        protected global::AnthemExtensions.FilterTextBox TxtFilterLabel;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::Anthem.Panel PnlFilter;
        protected global::AnthemExtensions.GridView GVReferenciels;
        protected global::Anthem.Panel PnlReferencielList;
        /// <summary>
        /// Filtered and sorted subset of the full list, rebuilt by FilterGVReferenciels and the
        /// source of every grid bind. The getter stores and returns an empty list when the key is
        /// missing, so callers never get null. The session key is fixed, so every instance in a
        /// session shares one list.
        /// </summary>
        public List<Referenciel> CurrentViewList
        {
            set
            {
                Session["ReferencielCurrentViewList"] = value;
            }
            get
            {
                if (Session["ReferencielCurrentViewList"] != null)
                {
                    return (List<Referenciel>)Session["ReferencielCurrentViewList"];
                }
                else
                {
                    Session["ReferencielCurrentViewList"] = new List<Referenciel>();
                    return (List<Referenciel>)Session["ReferencielCurrentViewList"];
                }
            }
        }


        /// <summary>
        /// Code of the selected entry, or an empty string when nothing is selected. PrdicateKey
        /// uses it to find the selection again after filtering or sorting, and the edit popup
        /// receives it in its query string.
        /// </summary>
        public string Code
        {
            set
            {
                Session["ReferencielSelectedKey"] = value;
            }
            get
            {
                if (Session["ReferencielSelectedKey"] != null)
                {
                    return Session["ReferencielSelectedKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }

        /// <summary>
        /// Keyword naming the reference table being listed. Consommation sets it, and
        /// InitializeSession also copies it from the selected row. InitializeSessionList loads
        /// nothing while it is empty.
        /// </summary>
        public string KeyWord
        {
            set
            {
                Session["C_KeyWord"] = value;
            }
            get
            {
                if (Session["C_KeyWord"] != null)
                {
                    return Session["C_KeyWord"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }

        /// <summary>
        /// Hover effects are added on every request; everything else runs on the first load only.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {

            AddSabierToControls();
            if (!Page.IsPostBack)
            {
                InitializeSessionList();
                // Page size comes from a stored parameter; Convert.ToInt32 throws FormatException
                // when that value is not numeric.
                GVReferenciels.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                // Must run before FilterGVReferenciels, which filters on TxtFilterLabel.Text, so
                // the filter text restored from session is the one applied.
                PositionFilterGVReferenciels();
                FilterGVReferenciels();
                //התפריט
                FillMenu();
                // Runs after FillMenu, so the menu it receives already holds the New, Edit and
                // Delete items.
                Objects.Commun.Commun.AuthorizationMenuContextuel(MReferenciels, 3, Objects.Commun.Commun.REFERENCIELTREAT, Page.User.Identity.Name, Profile.Culture);
                InitializeGlobalisation();
            }
        }

        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Columns 0 and 1 are hidden first and shown again only when one of the user's
        /// authorizations for the reference treatment has the code "UPDATE". These are the columns
        /// that RowDataBound gives the Edit and Delete tooltips. The final DataBind re-renders the
        /// rows with that visibility.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            GVReferenciels.Columns[2].HeaderText = Resources.Commun.LblLabel;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            GVReferenciels.Columns[0].Visible = false;
            GVReferenciels.Columns[1].Visible = false;
            List<Objects.Users.TreatmentAuthorization> lstAutho = new List<Objects.Users.TreatmentAuthorization>();
            lstAutho = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.REFERENCIELTREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization autho in lstAutho)
            {
                if (autho.AuthorizationCode == "UPDATE")
                {
                    GVReferenciels.Columns[0].Visible = true;
                    GVReferenciels.Columns[1].Visible = true;
                }
            }
            GVReferenciels.DataBind();
        }

        /// <summary>
        /// UpdateAfterCallBack makes Anthem re-render the grid in the callback response. Without
        /// it, a rebind during a callback would not reach the browser.
        /// </summary>
        public void BindData()
        {
            GVReferenciels.DataSource = CurrentViewList;
            GVReferenciels.DataBind();
            GVReferenciels.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Flag is set to true by FilterGVReferenciels, so once any filter has run, its text is put
        /// back into the box on a later first load or keyword change. Before that, the box is
        /// cleared.
        /// </summary>
        private void PositionFilterGVReferenciels()
        {
            //Filter
            if (((Referenciel)Session["ReferencielFilter"]).Flag == true)
            {
                TxtFilterLabel.Text = ((Referenciel)Session["ReferencielFilter"]).Label;
            }
            else
            {
                TxtFilterLabel.Text = "";
            }
        }

        /// <summary>
        /// Consumer end of the "FournisseurConsommateur" web part connection. Only a keyword
        /// different from the current one reloads the list, restores the filter text and rebinds.
        /// The same keyword does nothing, so the selection is kept.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageKeyWord c)
        {
            if (KeyWord != c.KeyWord)
            {
                //Si le key changer, refresh la session car on change de table reference
                KeyWord = c.KeyWord;
                InitializeSessionList();
                PositionFilterGVReferenciels();
                FilterGVReferenciels();
            }
        }

        /// <summary>
        /// Provider end of the same connection; connected parts receive this control as
        /// IPartageReference and read its Code and KeyWord.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageReference PartageReferenciel()
        {
            return this;
        }

        #region Menu
        /// <summary>
        /// One top item showing the down-arrow image holds three sub-items. Their command names
        /// "New", "Edit" and "Delete" must match the cases in MReferenciels_MenuItemClick.
        /// </summary>
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmdLeft(MReferenciels);
            MReferenciels.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MReferenciels.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MReferenciels.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
            MReferenciels.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
        }
        #endregion

        #region Delete
        /// <summary>
        /// Reached only through the confirm delegate, so it deletes whatever row the grid has
        /// selected when the user confirms. It then reloads the full list and refilters, which
        /// rebinds the grid.
        /// </summary>
        private void ReferencielDelete()
        {
            Referenciel myreferenciel = new Referenciel();

            myreferenciel.Code = GVReferenciels.SelectedDataKey["Code"].ToString();
            myreferenciel.KeyWord = GVReferenciels.SelectedDataKey["KeyWord"].ToString();

            BLL.CommunManager.ReferencielsDelete("Delete", myreferenciel);
            // Moves the selection up one row, staying at row 0 when already at the top. If the
            // deleted code is no longer in the reloaded list, SetNewIndexs finds nothing and
            // leaves this value in place. For example, deleting the row at index 3 selects the row
            // at index 2.
            if (((int)(Session["ReferencielCurrentIndex"])) > 0)
            {
                Session["ReferencielCurrentIndex"] = (int)Session["ReferencielCurrentIndex"] - 1;
            }
            InitializeSessionList();
            FilterGVReferenciels();
        }
        #endregion

        #region EVENT GridView
        /// <summary>
        /// Columns 0 and 1 get the Edit and Delete tooltips; the other helpers receive each row's
        /// event args, the control, the page and the theme.
        /// </summary>
        protected void GVReferenciels_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }
        #endregion

        #region Filter
        /// <summary>
        /// Builds a dropdown of the current keyword's entries, headed by an "ALL" item. A scratch
        /// DropDownList turns the data into ListItems. ListItem equality compares Text and Value,
        /// so two entries with the same label and code produce one item. The original items of
        /// drpfield are cleared first.
        /// </summary>
        private void FillDrpReferenciel(DropDownList drpfield, string fieldCod, string fieldLabel)
        {
            List<Referenciel> lstobjReferenciel = new List<Referenciel>();
            lstobjReferenciel = BLL.CommunManager.ReferencielsList("AllKey", "", this.KeyWord);

            //Build datatable with datasource
            DropDownList newdrp = new DropDownList();
            newdrp.DataSource = lstobjReferenciel;
            newdrp.DataTextField = fieldLabel;
            newdrp.DataValueField = fieldCod;
            newdrp.DataBind();


            List<ListItem> lstItems = new List<ListItem>();
            //Verification of Duplicate
            for (int j = 0; j < newdrp.Items.Count; j++)
            {
                if (!lstItems.Contains(newdrp.Items[j]))
                {
                    lstItems.Add(newdrp.Items[j]);
                }
            }
            ListItem FirstItem = new ListItem(Resources.Commun.FilterAll, "ALL");
            drpfield.Items.Clear();
            drpfield.Items.Add(FirstItem);
            //Put the new items to the drpfield
            foreach (ListItem item in lstItems)
            {
                drpfield.Items.Add(item);
            }
            drpfield.DataBind();
        }

        /// <summary>
        /// Requires Session["ReferencielList"]. InitializeSessionList sets it only when KeyWord is
        /// non-empty.
        /// </summary>
        private void FilterGVReferenciels()
        {
            //Put filter datas in cache memory

            ((Referenciel)Session["ReferencielFilter"]).Flag = true;
            ((Referenciel)Session["ReferencielFilter"]).Label = TxtFilterLabel.Text;
            // FindAll returns a new list; the full list in session is not changed by filtering or
            // by the sort that follows.
            CurrentViewList = ((List<Referenciel>)Session["ReferencielList"]).FindAll(PrdicateFilter);
            SortData();
            FillGVReferenciels();
        }


        /// <summary>
        /// An entry stays in the view when IsEquals returns false for the filter box and its label.
        /// Which labels match is decided entirely by IsEquals.
        /// </summary>
        private bool PrdicateFilter(Referenciel objref)
        {
            if (Objects.Commun.Commun.IsEquals(TxtFilterLabel, objref.Label))
            { return false; }
            return true;
        }

        #endregion

        /// <summary>
        /// Exports the whole filtered view, not only the visible page, together with a description
        /// of the filter. The options popup opens only when there is at least one row; otherwise
        /// the no-data alert is shown.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<EditionData> lstEditionData = ReferencielsListEdition(CurrentViewList);
            List<EditionFilter> lstFilterData = LstReferencielsFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), lstEditionData, lstFilterData, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            //we store GridView in the Session because the export window has its own HttpContext.
            Session["GridView"] = GVReferenciels;
            if (lstEditionData.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(
                            string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Clears the user's temporary files, then returns the user name, an underscore and the
        /// page title after its last colon, skipping the colon and the character after it. A title
        /// "Paramètres : Pays" gives "user_Pays". A title with no colon gives LastIndexOf -1 + 2 =
        /// 1, dropping the first character. A title ending in a colon makes Substring throw
        /// ArgumentOutOfRangeException.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Maps the report template under the site's virtual root to a physical path.
        /// </summary>
        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Commun/ReferencielsList.rpt");
        }

        /// <summary>
        /// Joins two labels with a space: the label of the reference treatment code plus "01" in
        /// the user's culture, and the label of the current keyword in the REFERENCIEL table.
        /// </summary>
        private string GetTitle()
        {
            string KeyTreat = Objects.Commun.Commun.REFERENCIELTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", KeyTreat, "SIMEDITION", Profile.Culture) + " "
                   + BLL.CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "REFERENCIEL");
        }

        /// <summary>
        /// Two filter lines for the export: the code line always has an empty value, and the label
        /// line carries the current filter text.
        /// </summary>
        private List<EditionFilter> LstReferencielsFilter()
        {
            List<EditionFilter> lstFilterData = new List<EditionFilter>();

            lstFilterData.Add(new EditionFilter(Resources.Commun.LblCode, ""));
            lstFilterData.Add(new EditionFilter(GVReferenciels.Columns[4].HeaderText, TxtFilterLabel.Text));

            return lstFilterData;
        }

        /// <summary>
        /// One EditionData per entry in list order: code in field 1, label in field 2, theme in
        /// field 10. An empty input gives an empty list, which the export treats as nothing to
        /// print.
        /// </summary>
        public List<EditionData> ReferencielsListEdition(List<Referenciel> lstData)
        {
            List<EditionData> lstEData = new List<EditionData>();
            foreach (Referenciel data in lstData)
            {
                EditionData myData = new EditionData();
                myData.DataField1 = data.Code;
                myData.DataField2 = data.Label;
                myData.DataField10 = Profile.Theme;

                lstEData.Add(myData);
            }
            return lstEData;
        }

        #region Navigate
        /// <summary>
        /// Selects row `value` on the stored page. The stored page index is applied only when it is
        /// below PageCount; otherwise the grid's own page index is written back to session.
        /// </summary>
        private void InitializeSession(int value)
        {

            if ((int)Session["ReferencielCurrentPageIndex"] < GVReferenciels.PageCount)
            {
                GVReferenciels.PageIndex = (int)Session["ReferencielCurrentPageIndex"];
            }
            else
            {
                Session["ReferencielCurrentPageIndex"] = GVReferenciels.PageIndex;
            }
            // This first bind makes Rows.Count reflect the page being shown before the row index
            // is checked.
            BindData();
            // Out-of-range rows fall back to the first row. With page size 10 and 3 rows on the
            // last page, value 7 becomes 0.
            if (value >= GVReferenciels.Rows.Count)
            {
                value = 0;
            }
            GVReferenciels.SelectedIndex = value;
            Session["ReferencielCurrentIndex"] = value;

            // Rebinds so the selection is rendered, then copies the selected key to session. Code
            // is emptied when nothing can be selected, for example on an empty view.
            BindData();
            if (GVReferenciels.SelectedDataKey != null)
            {
                Code = GVReferenciels.SelectedDataKey["Code"].ToString();
                KeyWord = GVReferenciels.SelectedDataKey["KeyWord"].ToString();
            }
            else
            {
                Code = "";
            }
            FillLblCurrentItem();
        }
        #endregion


        protected void GVReferenciels_RowCommand(object sender, GridViewCommandEventArgs e)
        {
        }

        private string GetFilterLabel()
        {
            string strReturn = "";
            string filter = TxtFilterLabel.Text;
            if (TxtFilterLabel.Text.Equals("")) { filter = Resources.Commun.FilterAll; };
            string LblLabel = "<span style='color: #993333'><strong>" + Resources.Commun.LblLabel + "</strong></span>";
            strReturn = LblLabel + " : " + filter;
            return strReturn;
        }

        private string GetFilterLabelForPDF()
        {
            string strReturn = "";
            string filter = TxtFilterLabel.Text;
            if (TxtFilterLabel.Text.Equals("")) { filter = Resources.Commun.FilterAll; };
            string LblLabel = Resources.Commun.LblLabel;
            strReturn = LblLabel + " : " + filter;
            return strReturn;
        }

        /// <summary>
        /// Acts only when the click lands inside the top-left 15×15 pixels of the image.
        /// CommandArgument holds the row index on the page. The row is selected first, so Code and
        /// KeyWord in the popup URL are those of the clicked row. Both are URL-encoded and wrapped
        /// in single quotes. The script is evaluated on the client after the Anthem callback.
        /// </summary>
        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton myrow = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && myrow != null)//Koach Ha edit yehiyeh rak yekon HMouse 3la picture Editing wla deleting
            {
                int index = Convert.ToInt32(myrow.CommandArgument);
                InitializeSession(index);
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferencielEdit.aspx?Code='" + HttpUtility.UrlEncode(Code) + "'&KeyWord='" + HttpUtility.UrlEncode(KeyWord) + "'\",'EditReferenciel','left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
        }

        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton myrow = (Anthem.ImageButton)sender;
            // A row must already be selected before the clicked row is selected.
            if (e.X < 15 && e.Y < 15 && myrow != null && GVReferenciels.SelectedDataKey != null)//Koach Ha edit yehiyeh rak yekon HMouse 3la picture Editing wla deleting
            {

                int index = Convert.ToInt32(myrow.CommandArgument);
                InitializeSession(index);

                // Deletion is offered only when no dependency is counted for this keyword and
                // code. Entries of the REFERENCIEL keyword are refused even then, and only other
                // keywords reach the confirm dialog with ReferencielDelete as its delegate.
                int Counter = Objects.Commun.Commun.DependencyCount("00", KeyWord, Code);
                if (Counter == 0)
                {
                    string label = BLL.CommunManager.ReferencielsGetLabel("KeyCode", GVReferenciels.SelectedDataKey["Code"].ToString(), KeyWord);
                    //Vous ne pouvez pas supprimer tous l'en-tête
                    //if it's REFERENCIEL == setting header, if not referenciels
                    if (KeyWord != "REFERENCIEL")
                    {
                        BLL.Delegate dele = new BLL.Delegate(ReferencielDelete);
                        BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", label), dele);
                    }
                    else
                    {
                        BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleteRefHeader.Replace("#1", label));
                    }
                }
                else
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                }
            }
        }

        /// <summary>
        /// Popups are opened by writing a script block into the response. "New" opens the header
        /// page when KeyWord is "REFERENCIEL" and the entry page otherwise. Edit and Delete do
        /// nothing without a selected row. Delete runs the same dependency and header checks as
        /// Row_Deleting, but through the Post variants of the message calls.
        /// </summary>
        protected void MReferenciels_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "New":
                    if (KeyWord == "REFERENCIEL")
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferentielNewHeader.aspx\",'AddReferenciel','left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    }
                    else
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferencielNew.aspx\",'AddReferenciel','left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    }
                    break;
                case "Edit":
                    if (GVReferenciels.SelectedDataKey != null)
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferencielEdit.aspx?Code='" + HttpUtility.UrlEncode(Code) + "'&KeyWord='" + HttpUtility.UrlEncode(KeyWord) + "'\",'EditReferenciel','left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    }
                    break;
                case "Delete":
                    if (GVReferenciels.SelectedDataKey != null)
                    {
                        int Counter = Objects.Commun.Commun.DependencyCount("00", KeyWord, Code);
                        if (Counter == 0)
                        {
                            string label = BLL.CommunManager.ReferencielsGetLabel("KeyCode", GVReferenciels.SelectedDataKey["Code"].ToString(), KeyWord);
                            //Vous ne pouvez pas supprimer tous l'en-tête
                            //if it's REFERENCIEL == setting header, if not referenciels
                            if (KeyWord != "REFERENCIEL")
                            {
                                BLL.Delegate dele = new BLL.Delegate(ReferencielDelete);
                                BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", label), dele);
                            }
                            else
                            {
                                BLL.MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleteRefHeader.Replace("#1", label));
                            }

                        }
                        else
                        {
                            BLL.MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                        }
                    }
                    break;
            }
        }

        /// <summary>
        /// The new row index is on the current page; InitializeSession stores it and copies that
        /// row's Code and KeyWord to session.
        /// </summary>
        protected void GVReferenciels_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Reapplies whatever is in the filter box and stores it as the session filter.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVReferenciels();
        }

        #region NavigateButtons
        /// <summary>
        /// Each page button changes only the stored page index. FillPageGrid then selects the first
        /// row of that page. Previous stops at page 0.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ReferencielCurrentPageIndex"] != 0)
            {
                Session["ReferencielCurrentPageIndex"] = ((int)Session["ReferencielCurrentPageIndex"]) - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at the last page. With an empty view PageCount is 0, so 0 != -1 and the index
            // becomes 1. InitializeSession then finds 1 is not below 0 and writes the grid's page
            // index back.
            if ((int)Session["ReferencielCurrentPageIndex"] != GVReferenciels.PageCount - 1)
            {
                Session["ReferencielCurrentPageIndex"] = ((int)Session["ReferencielCurrentPageIndex"]) + 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {

            // Goes to the first page without checking whether the grid is already there.
            Session["ReferencielCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection up within the current page only; nothing happens on the first
            // row or with no selection (-1).
            if ((GVReferenciels.SelectedIndex != 0) && (GVReferenciels.SelectedIndex != -1))
            {
                InitializeSession(GVReferenciels.SelectedIndex - 1);
            }
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection down within the current page; on the last row nothing happens.
            // With no selection (-1) on a non-empty page, row 0 is selected. On an empty page -1
            // equals Rows.Count - 1, so nothing happens.
            if (GVReferenciels.SelectedIndex != (GVReferenciels.Rows.Count - 1))
            {
                InitializeSession(GVReferenciels.SelectedIndex + 1);
            }
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ReferencielCurrentPageIndex"] != (GVReferenciels.PageCount - 1))
            {
                // Jumps straight to the last page, skipping the call when the grid is already
                // there.
                Session["ReferencielCurrentPageIndex"] = GVReferenciels.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Shows the 1-based page number. An empty grid shows the raw index instead, giving "Page :
        /// 0 / 0". FillLblCurrentItem then writes the same status again.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);

            if (GVReferenciels.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVReferenciels.PageIndex.ToString() + " / " + GVReferenciels.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVReferenciels.PageIndex + 1).ToString() + " / " + GVReferenciels.PageCount.ToString();
            }
            FillLblCurrentItem();
        }

        #endregion

        #region Fill GridView
        /// <summary>
        /// Binds first so PageCount and the page size match the new view. SetNewIndexs then locates
        /// the previously selected code in it, and InitializeSession selects that row on its page.
        /// A code that is no longer present keeps the stored indexes.
        /// </summary>
        public void FillGVReferenciels()
        {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["ReferencielCurrentIndex"]);
            Objects.Commun.Commun.ShowScroll(GVReferenciels, Unit.Pixel(595), PnlFilter, TxtFilterLabel, Unit.Pixel(595), 18);
            FillLblCurrentItem();
        }

        private void FillLblCurrentItem()
        {
            if (GVReferenciels.Rows.Count > 0)
            {
                // GetIndex's result plus one is shown as the 1-based position. The total is the
                // count of the filtered view, not of the full list.
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVReferenciels, GVReferenciels.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
            if (GVReferenciels.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVReferenciels.PageIndex.ToString() + " / " + GVReferenciels.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVReferenciels.PageIndex + 1).ToString() + " / " + GVReferenciels.PageCount.ToString();
            }
        }



        #endregion

        #region cache memory
        //Predicate for the indexof
        private bool PrdicateKey(Referenciel objReferenciel)
        {
            // Only Code is compared; if several entries share a code, FindIndex returns the first
            // one.
            if (objReferenciel.Code == Code)
            {
                return true;
            }
            return false;
        }

        //Save the CurrentIndex and the CurrentPageIndex in cache memeory
        public void SetNewIndexs()
        {
            // Splits the absolute position into page and row. With PageSize 10 and ObjIndex 23,
            // the row is 3 and the page is 2 (the third page). When the code is not found, both
            // session values stay as they were.
            int ObjIndex = CurrentViewList.FindIndex(PrdicateKey);
            if (ObjIndex != -1)//find the current object
            {
                Session["ReferencielCurrentIndex"] = ObjIndex % GVReferenciels.PageSize;
                Session["ReferencielCurrentPageIndex"] = ObjIndex / GVReferenciels.PageSize;
            }
        }
        #endregion

        #region Sort
        /// <summary>
        /// Sorts CurrentViewList in place with the direction and column saved in the session
        /// filter. List.Sort is unstable, so entries with equal keys may change order between
        /// sorts.
        /// </summary>
        private void SortData()
        {//Sort data
            CurrentViewList.Sort(new Objects.Commun.ReferencielCollection(((Referenciel)Session["ReferencielFilter"]).SortDirection, ((Referenciel)Session["ReferencielFilter"]).SortColumn));
        }


        /// <summary>
        /// Reloads the full list for the current keyword from the BLL. An empty keyword leaves
        /// whatever list was stored before.
        /// </summary>
        private void InitializeSessionList()
        {
            if (!string.IsNullOrEmpty(KeyWord))
            {
                Session["ReferencielList"] = BLL.CommunManager.ReferencielsList("AllKey", "", this.KeyWord);
            }
        }

        /// <summary>
        /// The direction flips on every header click, whatever column was clicked. After an
        /// ascending sort on Code, clicking Label sorts descending by Label. The direction and
        /// column are saved in the session filter, so the next FilterGVReferenciels sorts the same
        /// way.
        /// </summary>
        protected void GVReferenciels_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((Referenciel)Session["ReferencielFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Referenciel)Session["ReferencielFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Referenciel)Session["ReferencielFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((Referenciel)Session["ReferencielFilter"]).SortColumn = e.SortExpression;
            SortData();
            BindData();
            // Finds the selected code's new position after sorting, so the same entry stays
            // selected on whatever page it moved to.
            SetNewIndexs();

            InitializeSession((int)Session["ReferencielCurrentIndex"]);
        }
        #endregion
    }
}
