/*
 * Shows work places in a grid that can be filtered, sorted and paged, keeps the selected row in
 * session and exposes that row's keys to connected web parts. On first load the full list is
 * fetched into session, the saved filter is written back into the text boxes, and FilterGridView
 * narrows, sorts and binds the list; postbacks only run the event handlers. Most paths that change
 * the view end in InitializeSession, which picks the row and page, rebinds the grid and copies the
 * selected row's InterveningKey, AdrCode and AddressComplete into session. The state lives in
 * session keys: the full list, the filtered view, a filter object holding the sort settings, and
 * the current row and page indexes. Export and delete both work on the filtered view, and delete
 * reloads and refilters the whole list afterwards.
 */
#pragma warning disable 1591

using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.Controls {
    
    
    
    /// <summary>
    /// Modules_Projects_Controls_WorkPlaceList class.
    /// </summary>
    public class Modules_Projects_Controls_WorkPlaceList : System.Web.UI.UserControl, Objects.Projects.IPartageWorkPlace {
        
        /// <summary>
        /// Profile property.
        /// </summary>
        /// <remarks>
        /// Auto-generated property.
        /// </remarks>
        protected new global::ProfileCommon Profile {
            get {
                // Casts the request's profile to the site's generated profile type; Culture and
                // Theme are read from it throughout this control.
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        /// <remarks>
        /// Auto-generated property.
        /// </remarks>
        protected new global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// ImgBtnExport control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnExport;
        
        /// <summary>
        /// ImgBtnDebut control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnDebut;
        
        /// <summary>
        /// ImgBtnPrevPage control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        
        /// <summary>
        /// ImgBtnPrés control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPrés;
        
        /// <summary>
        /// ImgBtnSuiv control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnSuiv;
        
        /// <summary>
        /// ImgBtnNextPage control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnNextPage;
        
        /// <summary>
        /// ImgBtnFin control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFin;
        
        /// <summary>
        /// LblStatus control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblStatus;
        
        /// <summary>
        /// LblSeparator control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblSeparator;
        
        /// <summary>
        /// LblNbrItem control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblNbrItem;
        
        /// <summary>
        /// MnuWorkPlaces control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::skmMenu.Menu MnuWorkPlaces;
        
        /// <summary>
        /// PnlMenu control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlMenu;
        
        /// <summary>
        /// TxtFilterInterveningName control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterInterveningName;
        
        /// <summary>
        /// ImgBtnFilter1 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter1;
        
        /// <summary>
        /// TxtFilterStructType control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterStructType;
        
        /// <summary>
        /// ImgBtnFilter2 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter2;
        
        /// <summary>
        /// TxtFilterCorporateName control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterCorporateName;
        
        /// <summary>
        /// ImgBtnFilter6 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter6;
        
        /// <summary>
        /// TxtFilterGeographicalSector control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterGeographicalSector;
        
        /// <summary>
        /// ImgBtnFilter5 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter5;
        
        /// <summary>
        /// TxtFilterPhone control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterPhone;
        
        /// <summary>
        /// ImgBtnFilter3 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter3;
        
        /// <summary>
        /// TxtFilterAddressComplete control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterAddressComplete;
        
        /// <summary>
        /// ImgBtnFilter4 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter4;
        
        /// <summary>
        /// PnlFilter control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlFilter;
        
        /// <summary>
        /// GVWorkPlaces control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::AnthemExtensions.GridView GVWorkPlaces;

        /// <summary>
        /// Holds the filtered and sorted rows that the grid binds to, across all pages and not just
        /// the visible one; export, delete and the item counter all index into this list.
        /// </summary>
        private List<Objects.Projects.WorkPlace> CurrentViewList {
            get {
                // Creates an empty list on first access, so callers never receive null and the
                // count shows 0 before any filter has run.
                if (Session["WorkPlaceCurrentViewList"] == null) {
                    Session["WorkPlaceCurrentViewList"] = new List<Objects.Projects.WorkPlace>();
                }
                // Returns the instance stored in session, so SortData's in-place Sort changes the
                // session copy directly.
                return (List<Objects.Projects.WorkPlace>)Session["WorkPlaceCurrentViewList"];
            }
            set {
                Session["WorkPlaceCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Key of the selected row's intervening party, part of the interface that connected web
        /// parts read; it holds an empty string when no row is selected.
        /// </summary>
        public string InterveningKey {
            get {
                if (Session["WorkPlaceInterveningSelectedKey"] == null) {
                    Session["WorkPlaceInterveningSelectedKey"] = string.Empty;
                }
                return Session["WorkPlaceInterveningSelectedKey"].ToString();
            }
            set {
                Session["WorkPlaceInterveningSelectedKey"] = value;
            }
        }

        /// <summary>
        /// Address code of the selected row; together with InterveningKey it identifies one row for
        /// PrdicateKey and for delete.
        /// </summary>
        public string AdrCode {
            get {
                if (Session["WorkPlaceAdrSelectedKey"] == null) {
                    Session["WorkPlaceAdrSelectedKey"] = string.Empty;
                }
                return Session["WorkPlaceAdrSelectedKey"].ToString();
            }
            set {
                Session["WorkPlaceAdrSelectedKey"] = value;
            }
        }

        /// <summary>
        /// Full address text of the selected row; it is filled only by InitializeSession and is
        /// used to fill the placeholder in the delete confirmation message.
        /// </summary>
        private string AddressComplete {
            get {
                if (Session["P_AddressComplete"] == null) {
                    Session["P_AddressComplete"] = string.Empty;
                }
                return Session["P_AddressComplete"].ToString();
            }
            set {
                Session["P_AddressComplete"] = value;
            }
        }

        /// <summary>
        /// Provider end point of the web part connection named "FournisseurConsommateur"; it
        /// returns the control itself, so consumers read InterveningKey and AdrCode through the
        /// interface.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public Objects.Projects.IPartageWorkPlace PartageWorkPlace() {
            return this;
        }

        protected void Page_Load(object sender, EventArgs e) {
            // Runs on every request, postbacks included, unlike the setup below, which runs only
            // on first load.
            AddSabierToControls();
            if (!IsPostBack) {
                // The page size comes from a parameter value and must be set before
                // FilterGridView, because SetNewIndexs divides by PageSize. Convert.ToInt32 throws
                // if the parameter value is not numeric, and GridView rejects values below 1.
                GVWorkPlaces.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                FillMenu();
                // Ordering matters: the full list must be in session before FilterGridView runs
                // FindAll on it, and PositionFilter must fill the text boxes first, because
                // FilterGridView reads them back into the filter.
                InitializeSessionList();
                PositionFilter();
                FilterGridView();
                // Runs after binding; its closing DataBind reuses the DataSource that BindData set
                // earlier in this request.
                InitializeGlobalisation();
                Objects.Commun.Commun.AuthorizationMenuContextuel(MnuWorkPlaces, 1, Objects.Commun.Commun.WORKPLACETREAT, this.Page.User.Identity.Name, Profile.Culture);
            }
        }

        private void InitializeGlobalisation() {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            // Columns 1 to 6 line up with the six filter boxes and with DataField1 to DataField6
            // in ListEdition. LstFilter later reuses these localized header texts as filter
            // captions.
            GVWorkPlaces.Columns[1].HeaderText = Resources.Projects.LblDoctor;
            GVWorkPlaces.Columns[2].HeaderText = Resources.Projects.LblStructType;
            GVWorkPlaces.Columns[3].HeaderText = Resources.Commun.LblCorporateName;
            GVWorkPlaces.Columns[4].HeaderText = Resources.Commun.LblGeographicalSector;
            GVWorkPlaces.Columns[5].HeaderText = Resources.Commun.LblPhone;
            GVWorkPlaces.Columns[6].HeaderText = Resources.Projects.LblAdr;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            // Column 0 holds the delete image; RowDataBound gives its first control the delete
            // tooltip. The column is hidden unless one of the user's authorizations has the code
            // "UPDATE"; any number of matches gives the same result.
            GVWorkPlaces.Columns[0].Visible = false;
            List<Objects.Users.TreatmentAuthorization> authorizations = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.WORKPLACETREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization authorization in authorizations) {
                if (authorization.AuthorizationCode == "UPDATE") {
                    GVWorkPlaces.Columns[0].Visible = true;
                }
            }
            GVWorkPlaces.DataBind();
        }

        /// <summary>
        /// Calls AddSurvol on each filter, export and navigation image button, on every request.
        /// </summary>
        private void AddSabierToControls() {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter5);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter6);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Selects the row at position value on the current grid page, restores the saved page and
        /// publishes the selected row's keys. The caller must make sure
        /// Session["WorkPlaceCurrentPageIndex"] already holds an int, because the cast below fails
        /// otherwise.
        /// </summary>
        private void InitializeSession(int value) {
            // Rows.Count is the number of rows on the page bound before this call. An index past
            // the end falls back to 0; for example, value 12 on a page of 10 rows selects row 0.
            if (value >= GVWorkPlaces.Rows.Count) {
                value = 0;
            }
            GVWorkPlaces.SelectedIndex = value;
            Session["WorkPlaceCurrentIndex"] = value;
            // The saved page is reused only while it is below PageCount. Otherwise the session
            // takes the grid's current page, so a filter that shrinks the list from 5 pages to 2
            // does not leave a stale page 4.
            if ((int)Session["WorkPlaceCurrentPageIndex"] < GVWorkPlaces.PageCount) {
                GVWorkPlaces.PageIndex = (int)Session["WorkPlaceCurrentPageIndex"];
            } else {
                Session["WorkPlaceCurrentPageIndex"] = GVWorkPlaces.PageIndex;
            }
            BindData();
            // SelectedDataKey is null when no row is selected, for example on an empty result. In
            // that case the keys are cleared, so consumers and Row_Deleting see empty strings.
            if (GVWorkPlaces.SelectedDataKey != null) {
                InterveningKey = GVWorkPlaces.SelectedDataKey["InterveningKey"].ToString();
                AdrCode = GVWorkPlaces.SelectedDataKey["AdrCode"].ToString();
                AddressComplete = GVWorkPlaces.SelectedDataKey["AddressComplete"].ToString();
            } else {
                InterveningKey = "";
                AdrCode = "";
                AddressComplete = "";
            }
            FillLblCurrentItem();
        }

        private void InitializeSessionList() {
            // Loads every work place (scope "All", with no criteria) for the current culture; this
            // full list is never filtered in place, only copied by FindAll.
            Session["WorkPlaceList"] = BLL.ProjectManager.WorkPlacesList("All", "", "", "", "", "", Profile.Culture);
        }

        private void BindData() {
            GVWorkPlaces.DataSource = CurrentViewList;
            GVWorkPlaces.DataBind();
            // Sets the Anthem grid to update after the callback.
            GVWorkPlaces.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Rebinds, works out where the row selected before this call now sits in the new view, and
        /// then reselects it. Session["WorkPlaceCurrentIndex"] must already hold an int, even when
        /// SetNewIndexs finds no match and leaves it as it was.
        /// </summary>
        private void FillGVWorkPlaces() {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["WorkPlaceCurrentIndex"]);
            FillLblCurrentItem();
        }

        protected void MWorkPlaces_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e) {
            // "WorkPlace" is the command name of the single submenu item added in FillMenu.
            if (e.CommandName == "WorkPlace") {
                // Writes a script block straight into the response that opens the management page
                // in a fixed-size popup, passing the selected InterveningKey in the query string
                // (empty when nothing is selected).
                Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"]
                    + "/Modules/Projects/WebUI/WorkPlaceManagement.aspx?InterveningKey=" + InterveningKey
                    + "\",'WorkPlaceManagement','left=300,top=150,width=470,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
            }
        }

        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e) {
            // Exports CurrentViewList, which is every filtered row in its current sort order, not
            // only the page on screen.
            List<Objects.Editions.EditionData> editionData = ListEdition(CurrentViewList);
            List<Objects.Editions.EditionFilter> filters = LstFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), editionData, filters, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVWorkPlaces;
            // Opens the export options popup only when at least one row exists; an empty view
            // shows the "no data" alert instead.
            if (editionData.Count != 0) {
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"]
                    + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                return;
            }
            BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        private string GetFileName() {
            // Calls ClearTemp for the current user before the name is built. The name is the user
            // name, an underscore and the page title text after the last colon plus one character:
            // for "Lists : Work places" it yields "user_Work places". Without a colon, LastIndexOf
            // gives -1, so the first character of the title is dropped.
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath() {
            // Maps the report template path under the site folder held in Session["SitePath"].
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"] + "/Reports/Projects/WorkPlaceList.rpt");
        }

        private string GetTitle() {
            // Builds the reference key from the treatment code with "01" appended and looks up its
            // label in the edition references for the user's culture.
            string keyCode = Objects.Commun.Commun.WORKPLACETREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Pairs each column's localized header with the text typed in the matching filter box, in
        /// column order 1 to 6; empty boxes still produce an entry.
        /// </summary>
        private List<Objects.Editions.EditionFilter> LstFilter() {
            List<Objects.Editions.EditionFilter> filters = new List<Objects.Editions.EditionFilter>();
            filters.Add(new Objects.Editions.EditionFilter(GVWorkPlaces.Columns[1].HeaderText, TxtFilterInterveningName.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVWorkPlaces.Columns[2].HeaderText, TxtFilterStructType.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVWorkPlaces.Columns[3].HeaderText, TxtFilterCorporateName.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVWorkPlaces.Columns[4].HeaderText, TxtFilterGeographicalSector.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVWorkPlaces.Columns[5].HeaderText, TxtFilterPhone.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVWorkPlaces.Columns[6].HeaderText, TxtFilterAddressComplete.Text));
            return filters;
        }

        /// <summary>
        /// Copies the six displayed fields into DataField1 to DataField6 in column order and puts
        /// the user's theme in DataField10; the fields in between keep their defaults.
        /// </summary>
        private List<Objects.Editions.EditionData> ListEdition(List<Objects.Projects.WorkPlace> lstData) {
            List<Objects.Editions.EditionData> result = new List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData data;
            foreach (Objects.Projects.WorkPlace workPlace in lstData) {
                data = new Objects.Editions.EditionData();
                data.DataField1 = workPlace.InterveningName;
                data.DataField2 = workPlace.StructTypeLabel;
                data.DataField3 = workPlace.CorporateName;
                data.DataField4 = workPlace.GeographicalSectorLabel;
                data.DataField5 = workPlace.Phone;
                data.DataField6 = workPlace.AddressComplete;
                data.DataField10 = Profile.Theme;
                result.Add(data);
            }
            return result;
        }

        /// <summary>
        /// Supplies an empty filter label to InitDataExport; GetFilterLabelForPDF does the same for
        /// the PDF label.
        /// </summary>
        private string GetFilterLabel() {
            return string.Empty;
        }

        private string GetFilterLabelForPDF() {
            return string.Empty;
        }

        /// <summary>
        /// Runs for each bound row, header and footer included: it sets the delete tooltip on cell
        /// 0, adds row attributes for the theme, and sets image arguments through the shared
        /// helpers.
        /// </summary>
        protected void GVWorkPlaces_RowDataBound(object sender, GridViewRowEventArgs e) {
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 0, Resources.Commun.MnuDelete, Resources.Commun.MnuDelete);
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        protected void GVWorkPlaces_SelectedIndexChanging(object sender, GridViewSelectEventArgs e) {
            // Sends grid selection through InitializeSession, so the session keys and the
            // connected consumers follow the clicked row.
            InitializeSession(e.NewSelectedIndex);
        }

        protected void GVWorkPlaces_Sorting(object sender, GridViewSortEventArgs e) {
            // Session["WorkPlaceFilter"] must already hold a WorkPlace; this control reads it but
            // never creates it.
            Objects.Projects.WorkPlace filter = (Objects.Projects.WorkPlace)Session["WorkPlaceFilter"];
            // Every sort event flips the direction, whichever column was clicked. Ascending
            // becomes Descending and any other stored value becomes Ascending, so switching to a
            // new column also flips the direction.
            if (filter.SortDirection == SortDirection.Ascending.ToString()) {
                filter.SortDirection = SortDirection.Descending.ToString();
            } else {
                filter.SortDirection = SortDirection.Ascending.ToString();
            }
            filter.SortColumn = e.SortExpression;
            SortData();
            BindData();
            // After the reorder, SetNewIndexs moves the saved row and page to wherever the
            // selected work place now sits, so the selection follows that item rather than staying
            // at the same position.
            SetNewIndexs();
            InitializeSession((int)Session["WorkPlaceCurrentIndex"]);
        }

        private void FillMenu() {
            Objects.Commun.Commun.SetStyleMnuCmdLeft(MnuWorkPlaces);
            // A single root item showing the down-arrow image; its one submenu entry carries the
            // "WorkPlace" command handled in MWorkPlaces_MenuItemClick.
            MnuWorkPlaces.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"] + "/Images/img_mn_down.gif"));
            MnuWorkPlaces.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.MnuWorkPlace, "WorkPlace"));
        }

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e) {
            // Re-applies all six filter boxes, not just the first one.
            FilterGridView();
        }

        /// <summary>
        /// Writes the saved filter back into the text boxes. Flag is set by FilterGridView, so once
        /// a filter has run, each first load restores the previous criteria; otherwise all six
        /// boxes are cleared.
        /// </summary>
        private void PositionFilter() {
            Objects.Projects.WorkPlace filter = (Objects.Projects.WorkPlace)Session["WorkPlaceFilter"];
            if (filter.Flag) {
                TxtFilterInterveningName.Text = filter.InterveningName;
                TxtFilterStructType.Text = filter.StructTypeLabel;
                TxtFilterCorporateName.Text = filter.CorporateName;
                TxtFilterGeographicalSector.Text = filter.GeographicalSectorLabel;
                TxtFilterPhone.Text = filter.Phone;
                TxtFilterAddressComplete.Text = filter.AddressComplete;
                return;
            }
            TxtFilterInterveningName.Text = string.Empty;
            TxtFilterStructType.Text = string.Empty;
            TxtFilterCorporateName.Text = string.Empty;
            TxtFilterGeographicalSector.Text = string.Empty;
            TxtFilterPhone.Text = string.Empty;
            TxtFilterAddressComplete.Text = string.Empty;
        }

        private void FilterGridView() {
            // Stores the current box contents in the session filter before filtering, so
            // PositionFilter can restore them on a later load.
            Objects.Projects.WorkPlace filter = (Objects.Projects.WorkPlace)Session["WorkPlaceFilter"];
            filter.Flag = true;
            filter.InterveningName = TxtFilterInterveningName.Text;
            filter.StructTypeLabel = TxtFilterStructType.Text;
            filter.CorporateName = TxtFilterCorporateName.Text;
            filter.GeographicalSectorLabel = TxtFilterGeographicalSector.Text;
            filter.Phone = TxtFilterPhone.Text;
            filter.AddressComplete = TxtFilterAddressComplete.Text;
            // FindAll returns a new list, which replaces the view in session; the full list in
            // Session["WorkPlaceList"] is left unchanged.
            CurrentViewList = ((List<Objects.Projects.WorkPlace>)Session["WorkPlaceList"]).FindAll(new Predicate<Objects.Projects.WorkPlace>(PrdicateFilter));
            // Sorts by the stored column and direction before FillGVWorkPlaces binds, so
            // re-filtering keeps the chosen order.
            SortData();
            FillGVWorkPlaces();
        }

        /// <summary>
        /// Keeps a row only when IsEquals returns false for all six box and field pairs. The first
        /// pair that returns true rejects the row, and the later checks are skipped.
        /// </summary>
        private bool PrdicateFilter(Objects.Projects.WorkPlace obj) {
            if (Objects.Commun.Commun.IsEquals(TxtFilterInterveningName, obj.InterveningName)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterStructType, obj.StructTypeLabel)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterCorporateName, obj.CorporateName)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterGeographicalSector, obj.GeographicalSectorLabel)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterPhone, obj.Phone)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterAddressComplete, obj.AddressComplete)) {
                return false;
            }
            return true;
        }

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e) {
            // Page 0 is the lower bound, so pressing previous on the first page does nothing.
            if ((int)Session["WorkPlaceCurrentPageIndex"] != 0) {
                Session["WorkPlaceCurrentPageIndex"] = (int)Session["WorkPlaceCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e) {
            // On the last page (PageCount - 1) nothing happens; for example, with 3 pages, next on
            // page index 2 is ignored.
            if ((int)Session["WorkPlaceCurrentPageIndex"] != GVWorkPlaces.PageCount - 1) {
                Session["WorkPlaceCurrentPageIndex"] = (int)Session["WorkPlaceCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e) {
            // Goes to the first page and selects its first row through FillPageGrid.
            Session["WorkPlaceCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e) {
            // Moves the selection up within the current page only: row 0 and no selection (-1) are
            // both left as they are.
            if (GVWorkPlaces.SelectedIndex != 0 && GVWorkPlaces.SelectedIndex != -1) {
                InitializeSession(GVWorkPlaces.SelectedIndex - 1);
            }
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e) {
            // Moves the selection down within the current page; on the last row nothing happens,
            // and with no selection (-1) the first row is selected.
            if (GVWorkPlaces.SelectedIndex != GVWorkPlaces.Rows.Count - 1) {
                InitializeSession(GVWorkPlaces.SelectedIndex + 1);
            }
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e) {
            // Jumps to the last page unless it is already shown; PageCount - 1 is 2 when there are
            // 3 pages.
            if ((int)Session["WorkPlaceCurrentPageIndex"] != GVWorkPlaces.PageCount - 1) {
                Session["WorkPlaceCurrentPageIndex"] = GVWorkPlaces.PageCount - 1;
                FillPageGrid();
            }
        }

        private void FillPageGrid() {
            // Always selects the first row of the newly chosen page; InitializeSession applies the
            // saved page index only if it is below PageCount.
            InitializeSession(0);
            if (GVWorkPlaces.Rows.Count == 0) {
                // An empty grid shows a 0-based page number, "Page : 0 / 0"; otherwise the page
                // number is shown 1-based, so index 0 of 3 pages reads "Page : 1 / 3".
                LblStatus.Text = " Page : " + GVWorkPlaces.PageIndex + " / " + GVWorkPlaces.PageCount;
            } else {
                LblStatus.Text = " Page : " + (GVWorkPlaces.PageIndex + 1) + " / " + GVWorkPlaces.PageCount;
            }
            FillLblCurrentItem();
        }

        protected void Row_Deleting(object sender, ImageClickEventArgs e) {
            Anthem.ImageButton button = sender as Anthem.ImageButton;
            // Counts only clicks whose image coordinates lie in the top-left 15 by 15 pixel area,
            // and only when the sender is an Anthem image button.
            if (e.X < 15 && e.Y < 15 && button != null) {
                // Selects the clicked row first, so AdrCode and AddressComplete describe the row
                // that will be deleted; a row without an address code asks for no confirmation.
                InitializeSession(Convert.ToInt32(button.CommandArgument));
                if (!string.IsNullOrEmpty(AdrCode)) {
                    // WorkPlacesDelete is passed as the callback to the confirmation prompt, and
                    // the prompt message shows the address in place of "#1".
                    BLL.Delegate deleteAction = new BLL.Delegate(WorkPlacesDelete);
                    BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", AddressComplete), deleteAction);
                }
            }
        }

        private void WorkPlacesDelete() {
            // Works out the list position from the grid and the stored row index; nothing is
            // deleted unless that position is inside CurrentViewList.
            int index = Objects.Commun.Commun.GetIndex(GVWorkPlaces, (int)Session["WorkPlaceCurrentIndex"]);
            if (CurrentViewList.Count > index) {
                Objects.Projects.WorkPlace workPlace = CurrentViewList[index];
                BLL.ProjectManager.WorkPlacesDelete("AdrCode", workPlace.InterveningKey, "", "", workPlace.AdrCode);
                // Steps the saved row back by one so the selection lands on the preceding row
                // after the reload; row 0 stays at 0.
                if ((int)Session["WorkPlaceCurrentIndex"] > 0) {
                    Session["WorkPlaceCurrentIndex"] = (int)Session["WorkPlaceCurrentIndex"] - 1;
                }
                // Reloads the full list from the data layer, puts the saved filter back in the
                // boxes and filters again, so the grid shows the list without the deleted row.
                InitializeSessionList();
                PositionFilter();
                FilterGridView();
            }
        }

        private void FillLblCurrentItem() {
            // The counter shows the 1-based position of the selected item in the whole filtered
            // view over its total count, for example "3 / 42"; an empty page shows "0 / 0".
            if (GVWorkPlaces.Rows.Count > 0) {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVWorkPlaces, GVWorkPlaces.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            } else {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
            // Page status follows the same rule as in FillPageGrid: 0-based when the grid is
            // empty, 1-based otherwise.
            if (GVWorkPlaces.Rows.Count == 0) {
                LblStatus.Text = " Page : " + GVWorkPlaces.PageIndex + " / " + GVWorkPlaces.PageCount;
                return;
            }
            LblStatus.Text = " Page : " + (GVWorkPlaces.PageIndex + 1) + " / " + GVWorkPlaces.PageCount;
        }

        private bool PrdicateKey(Objects.Projects.WorkPlace obj) {
            // A row matches only when both InterveningKey and AdrCode equal the values currently
            // stored in session.
            if (obj.InterveningKey == InterveningKey && obj.AdrCode == AdrCode) {
                return true;
            }
            return false;
        }

        private void SetNewIndexs() {
            // Finds the selected work place in the newly filtered or sorted view; when it is
            // absent (-1), the stored row and page indexes are left as they were.
            int index = CurrentViewList.FindIndex(new Predicate<Objects.Projects.WorkPlace>(PrdicateKey));
            if (index != -1) {
                // Splits the position in the list into a row and a page: with PageSize 10,
                // position 23 becomes row 3 on page index 2.
                Session["WorkPlaceCurrentIndex"] = index % GVWorkPlaces.PageSize;
                Session["WorkPlaceCurrentPageIndex"] = index / GVWorkPlaces.PageSize;
            }
        }

        private void SortData() {
            Objects.Projects.WorkPlace filter = (Objects.Projects.WorkPlace)Session["WorkPlaceFilter"];
            // Sorts the session list in place, using WorkPlaceCollection as the comparer built
            // from the stored direction and column.
            CurrentViewList.Sort(new Objects.Projects.WorkPlaceCollection(filter.SortDirection, filter.SortColumn));
        }
    }
}
