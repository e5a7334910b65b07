/*
 * Code-behind for a user control that lists the references belonging to one keyword in a paged,
 * sortable, filterable grid, with edit, delete and export actions. All state lives in the session:
 * the full list for the keyword, the filtered and sorted view, the saved filter and sort, the
 * selected code and the selected row and page indexes. On first load and whenever a connected
 * provider sends a new keyword, the list is reloaded and then filtered, sorted, bound and
 * reselected, in that order. Paging, row and sort handlers only move the stored indexes and call
 * InitializeSession, which rebinds the grid and rereads the selected code.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Xml.Linq;


using skmMenu;
using Objects.Commun;
using Objects.Editions;
using Objects.Users;
using System.Drawing.Imaging;
using BLL;
using Anthem;
using AnthemExtensions;

namespace Modules.Commun.Controls
{
    using Commun = Objects.Commun.Commun;

    public class Modules_Commun_Controls_ReferenceList : System.Web.UI.UserControl, Objects.Commun.IPartageReference
    {
        /// <summary>
        /// Server controls declared in the markup; the image buttons are navigation, filter and
        /// export commands, and GVReferences shows the current page of CurrentViewList.
        /// </summary>
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        protected skmMenu.Menu MReferences;
        protected Anthem.Panel PanelGVRefMenu;
        protected AnthemExtensions.FilterTextBox TxtFilterLabelFr;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterLabelEn;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVReferences;

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        /// <summary>
        /// Filtered and sorted view that the grid binds to. The getter stores an empty list when
        /// the session entry is missing, so callers always get a list, never null.
        /// </summary>
        public List<Reference> CurrentViewList
        {
            get
            {
                if (Session["ReferenceCurrentViewList"] != null)
                {
                    return ((List<Reference>)Session["ReferenceCurrentViewList"]);
                }
                else
                {
                    Session["ReferenceCurrentViewList"] = new List<Reference>();
                    return ((List<Reference>)Session["ReferenceCurrentViewList"]);
                }
            }

            set { Session["ReferenceCurrentViewList"] = value; }
        }

        /// <summary>
        /// Code of the selected reference, stored in the session so the edit window and connected
        /// controls can read it; empty string when nothing has been selected yet.
        /// </summary>
        public string Code
        {
            get
            {
                if (Session["ReferenceSelectedKey"] != null)
                {
                    return Session["ReferenceSelectedKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["ReferenceSelectedKey"] = value; }
        }


        /// <summary>
        /// Keyword whose references are listed; an empty string when unset. It is set through
        /// Consommation by a connected provider.
        /// </summary>
        public string KeyWord
        {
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
            set { Session["C_KeyWord"] = value; }
        }

        /// <summary>
        /// Commands get their hover setup on every request, but data and layout are only built on
        /// the first load; later requests rely on the session state and the grid's own state.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            if (!Page.IsPostBack)
            {
                InitializeSessionList();

                // PageSize must be set before FilterGVReferences, because SetNewIndexs divides by
                // it; a zero page size there would throw. Convert.ToInt32 throws when the
                // parameter value is not numeric.
                GVReferences.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                PositionFilterGVReferences();
                FilterGVReferences();

                FillMenu();

                // Applies the menu authorizations for the current user and culture before the
                // headers and column visibility are set.
                Commun.AuthorizationMenuContextuel(MReferences, 1, Commun.REFERENCETREAT, Page.User.Identity.Name, Profile.Culture);
                InitializeGlobalisation();
            }
        }

        /// <summary>
        /// Runs Commun.AddSurvol on each filter, export and navigation button.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnExport);

            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Sets localized tooltips and headers, then shows column 0 (the edit column, see
        /// RowDataBound) only when the user holds an "UPDATE" authorization. Columns 3 and 4 must
        /// keep their headers, because LstReferencesFilter copies them into the export filters.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;

            GVReferences.Columns[3].HeaderText = Resources.Commun.LblLabelFr;
            GVReferences.Columns[4].HeaderText = Resources.Commun.LblLabelEn;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            GVReferences.Columns[0].Visible = false;
            List<TreatmentAuthorization> lstTypeAuthorizations = new List<TreatmentAuthorization>();
            lstTypeAuthorizations = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.REFERENCETREAT, Profile.Culture);
            foreach (TreatmentAuthorization oTypeAuthorization in lstTypeAuthorizations)
            {
                if (oTypeAuthorization.AuthorizationCode == "UPDATE")
                {
                    GVReferences.Columns[0].Visible = true;
                }
            }
            GVReferences.DataBind();
        }

        /// <summary>
        /// Rebinds the grid to CurrentViewList and marks it for refresh in the callback response.
        /// Every path that changes the view or the selection ends here.
        /// </summary>
        public void BindData()
        {
            GVReferences.DataSource = CurrentViewList;
            GVReferences.DataBind();
            GVReferences.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Restores the filter boxes from the session filter once a filter has been applied (Flag
        /// set by FilterGVReferences); otherwise it clears them. Session["ReferenceFilter"] must
        /// already hold a Reference, because the cast result is dereferenced without a null check.
        /// </summary>
        private void PositionFilterGVReferences()
        {
            if ((((Reference)Session["ReferenceFilter"]).Flag))
            {
                TxtFilterLabelFr.Text = ((Reference)Session["ReferenceFilter"]).LabelFr;
                TxtFilterLabelEn.Text = ((Reference)Session["ReferenceFilter"]).LabelEn;
            }
            else
            {
                TxtFilterLabelFr.Text = "";
                TxtFilterLabelEn.Text = "";
            }
        }

        /// <summary>
        /// Reacts only to a change of keyword, so repeated notifications with the same value do not
        /// reset the grid. It reloads the list, restores the filter boxes and refilters, which also
        /// reselects the stored code if it is still present.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageKeyWord c)
        {
            if (KeyWord != c.KeyWord)
            {
                KeyWord = c.KeyWord;
                InitializeSessionList();
                PositionFilterGVReferences();
                FilterGVReferences();
            }
        }

        /// <summary>
        /// Exposes this control as the IPartageReference provider, so consumers read the selected
        /// Code directly from it.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageReference PartageReference()
        {
            return this;
        }

        /// <summary>
        /// Builds one root item with a drop-down image and a single "Edit" sub item; its command
        /// name must match the case handled in MReferences_MenuItemClick.
        /// </summary>
        private void FillMenu()
        {
            Commun.SetStyleMnuCmdLeft(MReferences);
            MReferences.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MReferences.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
        }

        /// <summary>
        /// Uses the index Commun.GetIndex returns for the stored row as a position in
        /// CurrentViewList and deletes that reference with the current Code and KeyWord. It then
        /// reloads the list from the manager and refilters, so the grid reflects the deletion.
        /// </summary>
        private void ReferenceDelete()
        {
            int index = Commun.GetIndex(GVReferences, ((int)Session["ReferenceCurrentIndex"]));
            if (CurrentViewList.Count > index)
            {
                Reference oReference = new Reference();
                oReference = CurrentViewList[index];
                oReference.Code = Code;
                oReference.KeyWord = KeyWord;
                CommunManager.ReferencesDelete("Delete", oReference);
                InitializeSessionList();
                // Moves the selection back one row so it lands on a neighbouring item after the
                // deleted one disappears; at row 0 it stays at 0.
                if (((int)Session["ReferenceCurrentIndex"]) > 0)
                {
                    Session["ReferenceCurrentIndex"] = ((int)Session["ReferenceCurrentIndex"]) - 1;
                }
                FilterGVReferences();
            }
        }

        /// <summary>
        /// For each bound row, adds the edit tooltip on cell 0, the hover attributes for the
        /// current theme, and the image arguments that Row_Editing later reads from
        /// CommandArgument.
        /// </summary>
        protected void GVReferences_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.AddToolTipToRow(e, 0, 0, Resources.Commun.MnuEdit, Resources.Commun.MnuEdit);

            Commun.RowAddAttributesSurvole(e, this, Page, Profile.Theme);
            Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// Needs a selected row and a non-empty view. It looks up the label of the selected code
        /// for the confirmation text and passes ReferenceDelete as the delegate to
        /// MessageManager.Confirm.
        /// </summary>
        protected void GVReferences_RowDeleting(object sender, GridViewDeleteEventArgs e)
        {
            if (GVReferences.SelectedIndex != -1)
            {
                if (CurrentViewList.Count != 0)
                {
                    BLL.Delegate delAction = new BLL.Delegate(ReferenceDelete);
                    string label = CommunManager.ReferencesGetLabel("KeyCode", Code, KeyWord, Profile.Culture);
                    MessageManager.Confirm(delAction, "MsgConfirmDeleteReference", "\'\'" + label + "\'\'" + " ?");
                }
            }
        }

        /// <summary>
        /// Acts only on clicks inside the top-left 15 by 15 pixels of the image. It selects the row
        /// given by CommandArgument first, so Code holds that row's key before the edit window URL
        /// is built.
        /// </summary>
        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton ImgBtnEdit;
            ImgBtnEdit = ((Anthem.ImageButton)sender);
            if (e.X < 15 && e.Y < 15)
            {
                if (ImgBtnEdit != null)
                {
                    InitializeSession(Convert.ToInt32(ImgBtnEdit.CommandArgument));
                    // Opens the edit page in a fixed-size window. Code and KeyWord go into the
                    // query string wrapped in single quotes.
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferenceEdit.aspx?Code=\'" + Code + "\'&KeyWord=\'" + KeyWord + "\'\",\'EditReference\',\'left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0\');"));
                }
            }
        }

        /// <summary>
        /// Fills a drop-down with an "ALL" entry followed by the keyword's references, using the
        /// given property names for text and value. Items already reported by myItems.Contains are
        /// skipped.
        /// </summary>
        private void FillDrpReference(System.Web.UI.WebControls.DropDownList drpfield, string fieldCod, string fieldLabel)
        {
            List<Reference> lstReferences = new List<Reference>();
            lstReferences = CommunManager.ReferencesList("AllKey", Profile.Culture, "", KeyWord);
            System.Web.UI.WebControls.DropDownList drp = new System.Web.UI.WebControls.DropDownList();
            drp.DataSource = lstReferences;
            drp.DataTextField = fieldLabel;
            drp.DataValueField = fieldCod;
            drp.DataBind();

            List<ListItem> myItems = new List<ListItem>();

            for (int i = 0; i < drp.Items.Count; i++)
            {
                if (!myItems.Contains(drp.Items[i]))
                    myItems.Add(drp.Items[i]);
            }

            ListItem itmTous = new ListItem(Resources.Commun.FilterAll, "ALL");
            drpfield.Items.Clear();
            drpfield.Items.Add(itmTous);
            foreach (ListItem itm in myItems)
            {
                drpfield.Items.Add(itm);
            }
            drpfield.DataBind();
        }

        /// <summary>
        /// Saves the current box texts as the session filter and sets Flag, so later loads restore
        /// them. It then rebuilds the view from the full list, sorts it with the saved sort, and
        /// binds and reselects.
        /// </summary>
        private void FilterGVReferences()
        {
            ((Reference)Session["ReferenceFilter"]).Flag = true;
            ((Reference)Session["ReferenceFilter"]).LabelFr = TxtFilterLabelFr.Text;
            ((Reference)Session["ReferenceFilter"]).LabelEn = TxtFilterLabelEn.Text;
            CurrentViewList = ((List<Reference>)Session["ReferenceList"]).FindAll(PrdicateFilter);
            SortData();
            FillGVReferences();
        }

        /// <summary>
        /// A reference is kept unless Commun.IsEquals returns true for the French box against
        /// LabelFr or for the English box against LabelEn.
        /// </summary>
        private bool PrdicateFilter(Reference objref)
        {
            if (Commun.IsEquals(TxtFilterLabelFr, objref.LabelFr)) return false;
            if (Commun.IsEquals(TxtFilterLabelEn, objref.LabelEn)) return false;
            return true;
        }



        /// <summary>
        /// Exports the whole filtered and sorted view, not just the visible page. The grid is
        /// stored in the session for the export page, and the options window opens only when there
        /// is at least one row; otherwise an alert is shown.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            List<EditionData> lstEditionData = ReferencesListEdition(CurrentViewList);
            List<EditionFilter> lstEditionFilter = LstReferencesFilter();

            Edition.InitDataExport(GetTitle(), lstEditionData, lstEditionFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVReferences;
            if (lstEditionData.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            else
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        /// <summary>
        /// Clears the user's temporary files, then names the file after the user and the text after
        /// the last colon of the page title, skipping the colon and the following space. Example:
        /// user "user1" and title "Liste : Refs" give "user1_Refs". With no colon, LastIndexOf
        /// returns -1 and only the first character is dropped.
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(Page.User.Identity.Name);
            int index = Page.Title.LastIndexOf(':') + 2;
            return Page.User.Identity.Name + "_" + Page.Title.Substring(index);
        }

        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Commun/ReferencesList.rpt");
        }

        /// <summary>
        /// Joins two looked-up labels: the edition label for REFERENCETREAT plus "01", then the
        /// label of the current keyword.
        /// </summary>
        private string GetTitle()
        {
            string typeCom = Commun.REFERENCETREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", typeCom, "SIMEDITION", Profile.Culture) + " " +
                CommunManager.ReferencesGetLabel("KeyCode", KeyWord, "REFERENCE", Profile.Culture);
        }

        /// <summary>
        /// Lists the export filters: the code, with no value, and the two label filters with the
        /// texts currently in the boxes.
        /// </summary>
        private List<EditionFilter> LstReferencesFilter()
        {
            List<EditionFilter> lstFilter = new List<EditionFilter>();

            lstFilter.Add(new EditionFilter(Resources.Commun.LblCode));
            lstFilter.Add(new EditionFilter(GVReferences.Columns[3].HeaderText, TxtFilterLabelFr.Text));
            lstFilter.Add(new EditionFilter(GVReferences.Columns[4].HeaderText, TxtFilterLabelEn.Text));

            return lstFilter;
        }

        /// <summary>
        /// Maps each reference to an export row: code, French label and English label in fields 1
        /// to 3, and the profile theme in field 10.
        /// </summary>
        public List<EditionData> ReferencesListEdition(List<Reference> lstData)
        {
            List<EditionData> editionData = new List<EditionData>();
            EditionData ed;
            foreach (Reference c in lstData)
            {
                ed = new EditionData();
                ed.DataField1 = c.Code;
                ed.DataField2 = c.LabelFr;
                ed.DataField3 = c.LabelEn;
                ed.DataField10 = Profile.Theme;
                editionData.Add(ed);
            }
            return editionData;
        }

        /// <summary>
        /// Selects a row on the current page. An index beyond the rows from the previous binding
        /// falls back to 0. The stored page index is applied only if it is below PageCount;
        /// otherwise the grid's page is stored instead. After the rebind, Code is read from the
        /// selected data key, or cleared when nothing is selected.
        /// </summary>
        private void InitializeSession(int value)
        {
            if (value >= GVReferences.Rows.Count)
            {
                value = 0;
            }
            GVReferences.SelectedIndex = value;
            // Session["ReferenceCurrentPageIndex"] must already hold an int, because the unboxing
            // below fails otherwise.
            Session["ReferenceCurrentIndex"] = value;

            if (((int)Session["ReferenceCurrentPageIndex"]) < GVReferences.PageCount)
            {
                GVReferences.PageIndex = ((int)Session["ReferenceCurrentPageIndex"]);
            }
            else
            {
                Session["ReferenceCurrentPageIndex"] = (GVReferences.PageIndex);
            }
            BindData();
            if (GVReferences.SelectedDataKey != null)
            {
                Code = GVReferences.SelectedDataKey["Code"].ToString();
            }
            else
            {
                Code = "";
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Replaces the full, unfiltered list for the keyword. Callers must refilter afterwards,
        /// because CurrentViewList still holds the old items.
        /// </summary>
        private void InitializeSessionList()
        {
            if (KeyWord != null)
            {
                Session["ReferenceList"] = CommunManager.ReferencesList("AllKey", Profile.Culture, "", KeyWord);
            }
        }

        protected void GVReferences_RowCommand(object sender, GridViewCommandEventArgs e)
        {
        }

        /// <summary>
        /// Builds the HTML filter caption for the export. An empty box is shown as the localized
        /// "all" text.
        /// </summary>
        private string GetFilterLabel()
        {
            string filterLabel = "";
            string filterLabelFrTemp = TxtFilterLabelFr.Text;
            string filterLabelEnTemp = TxtFilterLabelEn.Text;

            if (TxtFilterLabelFr.Text.Equals(""))
            {
                filterLabelFrTemp = Resources.Commun.FilterAll;
            }
            if (TxtFilterLabelEn.Text.Equals(""))
            {
                filterLabelEnTemp = Resources.Commun.FilterAll;
            }

            string strEn = "<span style='color: #993333'><strong>" + Resources.Commun.LblLabelEn + "</strong></span>";
            string strFr = "<span style='color: #993333'><strong>" + Resources.Commun.LblLabelFr + "</strong></span>";
            filterLabel = strFr + " : " + filterLabelFrTemp + " " + strEn + " : " + filterLabelEnTemp;
            return filterLabel;
        }

        /// <summary>
        /// Same caption as GetFilterLabel but without HTML markup, for the PDF output.
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            string filterLabel = "";
            string filterLabelFrTemp = TxtFilterLabelFr.Text;
            string filterLabelEnTemp = TxtFilterLabelEn.Text;

            if (TxtFilterLabelFr.Text.Equals(""))
            {
                filterLabelFrTemp = Resources.Commun.FilterAll;
            }
            if (TxtFilterLabelEn.Text.Equals(""))
            {
                filterLabelEnTemp = Resources.Commun.FilterAll;
            }

            string strEn = Resources.Commun.LblLabelEn;
            string strFr = Resources.Commun.LblLabelFr;
            filterLabel = strFr + " : " + filterLabelFrTemp + " " + strEn + " : " + filterLabelEnTemp;
            return filterLabel;
        }

        /// <summary>
        /// Writes the edit window script straight into the response, and only when a row is
        /// selected and the view is not empty. The URL uses the Code stored by the last selection.
        /// </summary>
        protected void MReferences_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            string Colonne = e.CommandName;
            switch (Colonne)
            {
                case "Edit":
                    if (GVReferences.SelectedIndex != -1)
                    {
                        if (CurrentViewList.Count != 0)
                        {
                            Response.Write("<body><script>" + "gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferenceEdit.aspx?Code=\'" + Code + "\'&KeyWord=\'" + KeyWord + "\'\",\'EditReference\',\'left=300,top=150,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0\');" + "</script></body>");
                        }
                    }
                    break;
            }
        }

        /// <summary>
        /// Routes grid selection through InitializeSession, so the session indexes and Code stay in
        /// step with the grid.
        /// </summary>
        protected void GVReferences_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }

        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            FilterGVReferences();
        }

        /// <summary>
        /// Each page button changes only the stored page index and lets FillPageGrid apply it.
        /// Previous does nothing on page 0, and Next does nothing on the last page.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (((int)Session["ReferenceCurrentPageIndex"]) != 0)
            {
                Session["ReferenceCurrentPageIndex"] = ((int)Session["ReferenceCurrentPageIndex"]) - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (((int)Session["ReferenceCurrentPageIndex"]) != (GVReferences.PageCount - 1))
            {
                Session["ReferenceCurrentPageIndex"] = ((int)Session["ReferenceCurrentPageIndex"]) + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Always returns to the first page, even when it is already showing.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Session["ReferenceCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Moves up one row within the current page only; nothing happens on row 0 or with no
        /// selection.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (GVReferences.SelectedIndex != 0 && GVReferences.SelectedIndex != -1)
            {
                InitializeSession(GVReferences.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// Moves down one row within the page. With no selection (-1) on a non-empty page it
        /// selects row 0; on an empty grid, -1 equals Rows.Count - 1, so nothing happens.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (GVReferences.SelectedIndex != GVReferences.Rows.Count - 1)
            {
                InitializeSession(GVReferences.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Jumps to the last page unless it is already showing. Example: with PageCount 4, the
        /// stored index becomes 3.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (((int)Session["ReferenceCurrentPageIndex"]) != GVReferences.PageCount - 1)
            {
                Session["ReferenceCurrentPageIndex"] = GVReferences.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Applies the stored page and selects its first row. The status shows a 1-based page
        /// number when there are rows, and the raw zero-based index otherwise.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);

            if (GVReferences.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVReferences.PageIndex.ToString() + " / " + GVReferences.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (this.GVReferences.PageIndex + 1).ToString() + " / " + GVReferences.PageCount.ToString();
            }

            FillLblCurrentItem();
        }

        /// <summary>
        /// Binds the new view, then locates the stored Code in it so the selection follows that
        /// reference to its new page and row. Then it reselects, sizes the scroll area and updates
        /// the labels.
        /// </summary>
        public void FillGVReferences()
        {
            BindData();
            SetNewIndexs();
            InitializeSession(((int)Session["ReferenceCurrentIndex"]));
            Commun.ShowScroll((Anthem.GridView)GVReferences, Unit.Pixel(595), PnlFilter, TxtFilterLabelEn, Unit.Pixel(288), 18);
            FillLblCurrentItem();
        }

        /// <summary>
        /// Shows the position of the selected item in the whole view as "n / total", or "0 / 0" on
        /// an empty grid. It also repeats the page status logic of FillPageGrid.
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVReferences.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVReferences, GVReferences.SelectedIndex) + 1).ToString() + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + "0" + " / " + "0" + " ";
            }

            if (GVReferences.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVReferences.PageIndex.ToString() + " / " + GVReferences.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (this.GVReferences.PageIndex + 1).ToString() + " / " + GVReferences.PageCount.ToString();
            }
        }

        private bool PrdicateKey(Reference objReference)
        {
            if (objReference.Code == Code)
                return true;
            else
                return false;
        }

        /// <summary>
        /// Turns the position of the selected code in the view into a row and page. Example: with
        /// PageSize 10 and the code at index 23, row 3 on page 2 is stored. When the code is not in
        /// the view, the previous indexes are kept.
        /// </summary>
        public void SetNewIndexs()
        {
            int codeIndex = CurrentViewList.FindIndex(PrdicateKey);
            if (codeIndex != -1)
            {
                Session["ReferenceCurrentIndex"] = (codeIndex % GVReferences.PageSize);
                Session["ReferenceCurrentPageIndex"] = (codeIndex / GVReferences.PageSize);
            }
        }

        /// <summary>
        /// Sorts the view in place with the direction and column saved in the session filter.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new ReferenceCollection(((Reference)Session["ReferenceFilter"]).SortDirection, (((Reference)Session["ReferenceFilter"]).SortColumn)));
        }

        /// <summary>
        /// Every header click flips the saved direction, even when the column changes. The new
        /// column is saved, and the view is sorted and rebound; then the selected code is relocated
        /// so its row stays selected on whatever page it moved to.
        /// </summary>
        protected void GVReferences_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((Reference)Session["ReferenceFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Reference)Session["ReferenceFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Reference)Session["ReferenceFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((Reference)Session["ReferenceFilter"]).SortColumn = e.SortExpression;

            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession(((int)Session["ReferenceCurrentIndex"]));
        }
    }
}
