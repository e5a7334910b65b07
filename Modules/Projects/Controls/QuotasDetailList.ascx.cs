/*
 * Shows the deliveries recorded against one project and intervening party in a pageable,
 * filterable grid, and on a second panel the patient quota figures for the same pair. Nearly all
 * state lives in session rather than in the control: the selected row's key values, page and row
 * indexes, the loaded lists, filter objects and which panel is active. Page_Load on first request,
 * or Consommation when a connected web part supplies a new project code or intervening key, checks
 * authorization, builds the menu and calls PositionnerPanel. PositionnerPanel then reloads,
 * filters, sorts and binds the panel chosen by Session["QuotasDetailNumControl"] (3 for
 * deliveries, 4 for patients). The navigation, sort, filter and export handlers all read that same
 * value or the visible panel to decide which grid they act on.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Editions;
using Objects.Projects;
using Objects.Users;
using Commun = Objects.Commun.Commun;

namespace Modules.Projects.Controls {
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_QuotasDetailList : System.Web.UI.UserControl {

        /// <summary>
        /// Filtered and sorted view of Session["QuotasDetailList"] that the delivery grid binds to.
        /// The getter creates and stores an empty list when none exists, so callers never get null
        /// and in-place changes such as the Sort in SortData act on the list held in session.
        /// </summary>
        public List<QuotasDetail> CurrentViewList {
            get {
                if (Session["QuotasDetailCurrentViewList"] != null) {
                    return (List<QuotasDetail>)Session["QuotasDetailCurrentViewList"];
                }
                // The new list is stored before it is returned, so later reads return this same
                // instance and not a fresh empty one.
                Session["QuotasDetailCurrentViewList"] = new List<QuotasDetail>();
                return (List<QuotasDetail>)Session["QuotasDetailCurrentViewList"];
            }
            set {
                Session["QuotasDetailCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Delivery date of the selected row, or DateTime.MinValue when nothing is selected.
        /// Together with InterveningKey it is the key PrdicateKey uses to find the selected record
        /// again after the list is filtered or sorted. The value is read back through ToString and
        /// Convert.ToDateTime, so it is parsed with the current culture.
        /// </summary>
        public DateTime LivredDate {
            get {
                if (Session["QuotaDetailSelectedLivredDate"] != null) {
                    return Convert.ToDateTime(Session["QuotaDetailSelectedLivredDate"].ToString());
                }
                return DateTime.MinValue;
            }
            set {
                Session["QuotaDetailSelectedLivredDate"] = value;
            }
        }

        /// <summary>
        /// Quantity of the selected delivery; 0 when the session key is absent or the grid has no
        /// selection.
        /// </summary>
        public int LivredQuantity {
            get {
                if (Session["D_LivredQuantity"] != null) {
                    return Convert.ToInt32(Session["D_LivredQuantity"].ToString());
                }
                return 0;
            }
            set {
                Session["D_LivredQuantity"] = value;
            }
        }

        /// <summary>
        /// Project whose deliveries are shown; empty string when unset. Consommation compares it
        /// with the provider's value to detect a change, and it feeds the Commun.IsUpdatedProject
        /// checks that decide whether New, Edit and Delete are offered.
        /// </summary>
        public string ProjectCode {
            get {
                if (Session["D_ProjectCode"] != null) {
                    return Session["D_ProjectCode"].ToString();
                }
                return "";
            }
            set {
                Session["D_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// True only when the session value exists and is true. InitializeGlobalisation resets it
        /// to false and sets it again on every call, so it always reflects the last authorization
        /// lookup.
        /// </summary>
        public bool IsAuthorized {
            get {
                return Session["D_IsAuthorized"] != null && (bool)Session["D_IsAuthorized"];
            }
            set {
                Session["D_IsAuthorized"] = value;
            }
        }

        /// <summary>
        /// Intervening party whose deliveries are listed; empty string when unset. It is half of
        /// the key used by PrdicateKey and is passed to the edit and new popups.
        /// </summary>
        public string InterveningKey {
            get {
                if (Session["QuotaDetailSelectedInterveningKey"] != null) {
                    return Session["QuotaDetailSelectedInterveningKey"].ToString();
                }
                return "";
            }
            set {
                Session["QuotaDetailSelectedInterveningKey"] = value;
            }
        }

        /// <summary>
        /// Name shown for the selected delivery. The delete confirmation messages are built from it
        /// and LivredDate.
        /// </summary>
        public string LivredByName {
            get {
                if (Session["D_LivredByName"] != null) {
                    return Session["D_LivredByName"].ToString();
                }
                return "";
            }
            set {
                Session["D_LivredByName"] = value;
            }
        }

        /// <summary>
        /// Consumer end of the web-part connection. It rebuilds the view only when the provider's
        /// project code or intervening key differs from the stored one, so repeated calls with the
        /// same values do nothing. The order matters: InitializeGlobalisation sets IsAuthorized,
        /// which FillMenuQuotasDetail and PositionnerPanel then read.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageQuotasCode provider) {
            if (ProjectCode != provider.ProjectCode || InterveningKey != provider.InterveningKey) {
                ProjectCode = provider.ProjectCode;
                InterveningKey = provider.InterveningKey;
                InitializeGlobalisation();
                FillMenuQuotasDetail();
                PositionnerPanel();
                Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVQuotasDetail, 0, 1, -1, PnlQuotasDetail, MnuQuotasDetail, null, null);
            }
        }

        /// <summary>
        /// AddSabierToControls runs on every request, postbacks included. Everything else runs only
        /// on the first request; later requests work from the indexes, lists and filters already
        /// held in session.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            AddSabierToControls();
            if (!IsPostBack) {
                // Grid page size comes from the application parameter with code "03" and must
                // parse as an integer. SetNewIndexs relies on it to turn a list position into a
                // page and row.
                GVQuotasDetail.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                InitializeGlobalisation();
                FillMenuQuotasDetail();
                PositionnerPanel();
                Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVQuotasDetail, 0, 1, -1, PnlQuotasDetail, MnuQuotasDetail, null, null);
            }
        }

        /// <summary>
        /// Applies localized tooltips and column headers, then works out from the user's treatment
        /// authorizations whether edit and delete are allowed for this control.
        /// </summary>
        private void InitializeGlobalisation() {
            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;

            // These header texts also serve as the export filter captions in LivredQuotasFilter.
            // ConvertQuotasDoctorsListToTable sets them again before it uses them as DataTable
            // column names.
            GVQuotasDetail.Columns[2].HeaderText = Resources.Projects.LblLivredDate;
            GVQuotasDetail.Columns[3].HeaderText = Resources.Projects.LblQte;
            GVQuotasDetail.Columns[4].HeaderText = Resources.Projects.LblLivredBy;
            GVQuotasDetail.Columns[5].HeaderText = Resources.Projects.LblQuotasWorkPlace;

            // GVPatient headers become the DataTable column names in
            // ConvertQuotasPatientListToTable and the captions in LstDetailFilter, so renaming
            // them changes the export.
            GVPatient.Columns[0].HeaderText = Resources.Projects.LblPatient;
            GVPatient.Columns[1].HeaderText = Resources.Projects.LbBayedQuantity;
            GVPatient.Columns[2].HeaderText = Resources.Projects.LblOfferedQuantity;
            GVPatient.Columns[3].HeaderText = Resources.Projects.LblNeededQte;
            GVPatient.Columns[4].HeaderText = Resources.Projects.LblNextOfferedQuantity;
            GVPatient.Columns[5].HeaderText = Resources.Projects.LblNextFollowupDate;

            // Columns 0 and 1 hold the per-row edit and delete image buttons, as the tooltips
            // applied in GVQuotasDetail_RowDataBound show. They start hidden and IsAuthorized
            // starts false, so a user without a matching authorization gets neither.
            GVQuotasDetail.Columns[0].Visible = false;
            GVQuotasDetail.Columns[1].Visible = false;
            IsAuthorized = false;

            // Authorizations are fetched for the current user on the quota-management treatment.
            // The loop does not stop at the first match; any entry with code "UPDATE" is enough to
            // enable editing.
            List<TreatmentAuthorization> authorizations = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.QUOTAMANAGEMENTTREAT, Profile.Culture);
            foreach (TreatmentAuthorization authorization in authorizations) {
                if (authorization.AuthorizationCode == "UPDATE") {
                    GVQuotasDetail.Columns[0].Visible = true;
                    GVQuotasDetail.Columns[1].Visible = true;
                    IsAuthorized = true;
                }
            }
        }

        /// <summary>
        /// Applies Commun.AddSurvol to each toolbar image button. It runs on every load, postbacks
        /// included, through Page_Load.
        /// </summary>
        private void AddSabierToControls() {
            Commun.AddSurvol(ImgBtnFilter0);
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Rebuilds the command menu from scratch; the Clear keeps repeated calls from Consommation
        /// from adding duplicates. The five sub-items are New, Edit, Delete, Quotas and Patient, in
        /// that order. Code elsewhere refers to them by position: indexes 0 to 2 are shown or
        /// hidden together, and 3 and 4 match the Session["QuotasDetailNumControl"] values that
        /// GetSelectedMenuItem uses for the panel title. Their order must not change.
        /// </summary>
        private void FillMenuQuotasDetail() {
            MnuQuotasDetail.Items.Clear();
            Commun.SetStyleMnuCmd(MnuQuotasDetail);
            // The single top-level item has no text and shows only an image whose path is built
            // from Session["SitePath"]. The commands hang beneath it as sub-items.
            MnuQuotasDetail.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuQuotasDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MnuQuotasDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
            MnuQuotasDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
            MnuQuotasDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Messages.MnuQuotas, "Quotas"));
            MnuQuotasDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.MnuQuotasPatient, "Patient"));

            // New, Edit and Delete are shown only when Commun.IsUpdatedProject accepts the project
            // and the user holds UPDATE. Quotas and Patient are always shown.
            if (Commun.IsUpdatedProject(ProjectCode) && IsAuthorized) {
                MnuQuotasDetail.Items[0].SubItems[0].Visible = true;
                MnuQuotasDetail.Items[0].SubItems[1].Visible = true;
                MnuQuotasDetail.Items[0].SubItems[2].Visible = true;
            } else {
                MnuQuotasDetail.Items[0].SubItems[0].Visible = false;
                MnuQuotasDetail.Items[0].SubItems[1].Visible = false;
                MnuQuotasDetail.Items[0].SubItems[2].Visible = false;
            }
            MnuQuotasDetail.Items[0].SubItems[3].Visible = true;
            MnuQuotasDetail.Items[0].SubItems[4].Visible = true;
            // Marks the Anthem panel so it is re-rendered in the callback response; without this
            // the rebuilt menu would not reach the browser.
            PnlQuotasDetail.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Selects a row by its index within the current page, restores the stored page, rebinds,
        /// and copies the selected row's data keys into the session-backed properties. An index at
        /// or beyond the current row count falls back to 0; with 3 rows on the page, a value of 5
        /// selects row 0. Requires Session["QuotasDetailCurrentPageIndex"] to already hold an int.
        /// </summary>
        private void InitializeSessionQuotasDetail(int value) {
            if (value >= GVQuotasDetail.Rows.Count) {
                value = 0;
            }
            GVQuotasDetail.SelectedIndex = value;
            Session["QuotasDetailCurrentIndex"] = value;

            // The stored page is applied only while it still exists. If 4 is stored but PageCount
            // is now 3, the grid's current PageIndex is written back to session instead.
            if ((int)Session["QuotasDetailCurrentPageIndex"] < GVQuotasDetail.PageCount) {
                GVQuotasDetail.PageIndex = (int)Session["QuotasDetailCurrentPageIndex"];
            } else {
                Session["QuotasDetailCurrentPageIndex"] = GVQuotasDetail.PageIndex;
            }
            // Binding comes after the page and selection are set, so SelectedDataKey below reads
            // the row on the page now shown.
            BindData();

            if (GVQuotasDetail.SelectedDataKey != null) {
                LivredDate = Convert.ToDateTime(GVQuotasDetail.SelectedDataKey["LivredDate"].ToString());
                LivredQuantity = Convert.ToInt32(GVQuotasDetail.SelectedDataKey["LivredQuantity"].ToString());
                LivredByName = GVQuotasDetail.SelectedDataKey["LivredByName"].ToString();
            } else {
                LivredByName = "";
                LivredQuantity = 0;
                LivredDate = DateTime.MinValue;
            }
            FillLblCurrentItemQuotas();
        }

        /// <summary>
        /// Reloads every delivery for the project and intervening key into
        /// Session["QuotasDetailList"]. FilterGridViewQuotasDetail always filters from this full
        /// list, never from the current view.
        /// </summary>
        private void InitializeSessionQuotasDetailList() {
            Session["QuotasDetailList"] = BLL.ProjectManager.QuotasDetailList("InterveningKey", ProjectCode, InterveningKey, Profile.Culture);
        }

        /// <summary>
        /// Binds the current view; the grid's own PageIndex chooses which slice is rendered.
        /// UpdateAfterCallBack makes the rebound grid part of the Anthem callback response.
        /// </summary>
        public void BindData() {
            GVQuotasDetail.DataSource = CurrentViewList;
            GVQuotasDetail.DataBind();
            GVQuotasDetail.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// After the list has been filtered or sorted, SetNewIndexs finds the previously selected
        /// record by key and converts its position into a page and row.
        /// InitializeSessionQuotasDetail then applies them. If the record is no longer in the list,
        /// the old indexes stay and are range-checked there.
        /// </summary>
        public void FillGridViewQuotasDetail() {
            BindData();
            SetNewIndexs();
            InitializeSessionQuotasDetail((int)Session["QuotasDetailCurrentIndex"]);
            FillLblCurrentItemQuotas();
        }

        /// <summary>
        /// Handler for the per-row edit image. It acts only on clicks within the image's top-left
        /// 15 by 15 pixels, and reads the button's CommandArgument as the row index to select. The
        /// selection is made before the popup opens, so the session properties hold that row's
        /// values.
        /// </summary>
        protected void Row_Editing(object sender, ImageClickEventArgs e) {
            Anthem.ImageButton button = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && button != null) {
                InitializeSessionQuotasDetail(Convert.ToInt32(button.CommandArgument));
                // The popup URL carries only the URL-encoded project code and intervening key. The
                // chosen delivery's date, quantity and name are in the session values
                // InitializeSessionQuotasDetail has just set. The script is queued for evaluation
                // on the Anthem callback.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString()
                    + "/Modules/Projects/WebUI/QuotasDetailsEdit.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode)
                    + "&InterveningKey=" + HttpUtility.UrlEncode(InterveningKey)
                    + "\",'PatientEdit','left=300,top=150,width=328,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');"));
            }
        }

        /// <summary>
        /// Handler for the per-row delete image, using the same 15-pixel click test. It selects the
        /// row so LivredByName and LivredDate describe it, then passes DeleteQuotasDetail to
        /// MessageManager.Confirm to run once the user confirms.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e) {
            Anthem.ImageButton button = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && button != null) {
                InitializeSessionQuotasDetail(Convert.ToInt32(button.CommandArgument));
                BLL.Delegate deleteAction = new BLL.Delegate(DeleteQuotasDetail);
                string message = Resources.Messages.MsgConfirmDelete;
                // "#1" in the confirmation text is replaced by the delivery label, the name, the
                // literal word " le " and the short date. The menu Delete path builds the same
                // text with the LblAt resource and calls ConfirmPost instead.
                BLL.MessageManager.Confirm(message.Replace("#1", Resources.Projects.LblLivredFor + " " + LivredByName + " le " + LivredDate.ToShortDateString()), deleteAction);
            }
        }

        /// <summary>
        /// Shows the text of the menu sub-item at numcontrol as the panel title, or an empty title
        /// when the index is beyond the sub-items. PositionnerPanel passes 3 or 4, which are the
        /// Quotas and Patient items.
        /// </summary>
        private void GetSelectedMenuItem(int numcontrol) {
            if (MnuQuotasDetail.Items[0].SubItems.Count > numcontrol) {
                LblTitle.Text = MnuQuotasDetail.Items[0].SubItems[numcontrol].Text ?? "";
            } else {
                LblTitle.Text = "";
            }
            LblTitle.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Runs after a delete is confirmed. Commun.GetIndex turns the stored page-row index into
        /// the index used on CurrentViewList. The delivery is deleted by project, intervening key
        /// and delivery date. The quota header is then reloaded, and its created, modified and
        /// last-update fields are all set to the current user and time before it is saved. If the
        /// index is not inside CurrentViewList, nothing happens.
        /// </summary>
        private void DeleteQuotasDetail() {
            int index = Commun.GetIndex(GVQuotasDetail, (int)Session["QuotasDetailCurrentIndex"]);
            if (CurrentViewList.Count > index) {
                QuotasDetail detail = CurrentViewList[index];
                BLL.ProjectManager.QuotasDetailDelete("LivredDate", detail.ProjectCode, detail.InterveningKey, detail.LivredDate);

                QuotasHeader header = BLL.ProjectManager.QuotasHeaderGet("InterveningKey", detail.ProjectCode, detail.InterveningKey, Profile.Culture);
                header.CreatedBy = Page.User.Identity.Name;
                header.ModifiedBy = Page.User.Identity.Name;
                header.CreatedDate = DateTime.Now;
                header.ModifiedDate = DateTime.Now;
                header.LastUpdate = DateTime.Now;
                BLL.ProjectManager.QuotasHeaderUpdate("Update", header);

                // Moves the selection back one row so it lands on a neighbour of the deleted row:
                // deleting row 2 leaves row 1 selected, while deleting row 0 keeps 0.
                if ((int)Session["QuotasDetailCurrentIndex"] > 0) {
                    Session["QuotasDetailCurrentIndex"] = (int)Session["QuotasDetailCurrentIndex"] - 1;
                }
                // Reloads Session["QuotasDetailList"] after the delete, then refilters from it, so
                // the deleted row no longer appears.
                InitializeSessionQuotasDetailList();
                FilterGridViewQuotasDetail();
            }
        }

        /// <summary>
        /// Dispatches on the menu item's CommandName. New and Edit write an inline script into the
        /// response to open a popup, whereas Row_Editing queues its script on the Anthem callback.
        /// Edit and Delete do nothing without a selected row. Quotas and Patient store the panel
        /// number and re-position the panels.
        /// </summary>
        protected void MnuQuotasDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e) {
            switch (e.CommandName) {
                case "New":
                    // Opens the creation popup for the current project and intervening key; no row
                    // needs to be selected.
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString()
                        + "/Modules/Projects/WebUI/QuotasDetailsNew.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode)
                        + "&InterveningKey=" + HttpUtility.UrlEncode(InterveningKey)
                        + "\",'QuotasDetailsNew','left=300,top=150,width=328,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case "Edit":
                    if (GVQuotasDetail.SelectedDataKey != null) {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString()
                            + "/Modules/Projects/WebUI/QuotasDetailsEdit.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode)
                            + "&InterveningKey=" + HttpUtility.UrlEncode(InterveningKey)
                            + "\",'PatientEdit','left=300,top=150,width=328,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');</script></body>");
                    }
                    break;
                case "Delete":
                    if (GVQuotasDetail.SelectedDataKey != null) {
                        BLL.Delegate deleteAction = new BLL.Delegate(DeleteQuotasDetail);
                        string message = Resources.Messages.MsgConfirmDelete;
                        BLL.MessageManager.ConfirmPost(message.Replace("#1", Resources.Projects.LblLivredFor + " " + LivredByName + " " + Resources.Projects.LblAt + " " + LivredDate.ToShortDateString()), deleteAction);
                    }
                    break;
                case "Quotas":
                    // 3 matches the index of the Quotas sub-item, which PositionnerPanel uses both
                    // to choose the case and to pick the title text.
                    Session["QuotasDetailNumControl"] = 3;
                    PositionnerPanel();
                    break;
                case "Patient":
                    Session["QuotasDetailNumControl"] = 4;
                    PositionnerPanel();
                    break;
            }
        }

        /// <summary>
        /// Switches between the delivery panel (3) and the patient panel (4) using
        /// Session["QuotasDetailNumControl"], which must already hold an int; any other value
        /// changes nothing. Case 3 re-applies the same menu visibility rule as
        /// FillMenuQuotasDetail, reloads the full list and refilters. Case 4 always hides New, Edit
        /// and Delete, restores the patient-code filter text and reloads the patient list.
        /// </summary>
        private void PositionnerPanel() {
            switch ((int)Session["QuotasDetailNumControl"]) {
                case 3:
                    GetSelectedMenuItem((int)Session["QuotasDetailNumControl"]);
                    ImgBtnNextPage.Visible = true;
                    ImgBtnPrevPage.Visible = true;
                    ImgBtnDebut.Visible = true;
                    ImgBtnFin.Visible = true;
                    ImgBtnSuiv.Visible = true;
                    ImgBtnPrés.Visible = true;
                    LblStatus.Visible = true;
                    if (Commun.IsUpdatedProject(ProjectCode) && IsAuthorized) {
                        MnuQuotasDetail.Items[0].SubItems[0].Visible = true;
                        MnuQuotasDetail.Items[0].SubItems[1].Visible = true;
                        MnuQuotasDetail.Items[0].SubItems[2].Visible = true;
                    } else {
                        MnuQuotasDetail.Items[0].SubItems[0].Visible = false;
                        MnuQuotasDetail.Items[0].SubItems[1].Visible = false;
                        MnuQuotasDetail.Items[0].SubItems[2].Visible = false;
                    }
                    MnuQuotasDetail.Items[0].SubItems[3].Visible = true;
                    MnuQuotasDetail.Items[0].SubItems[4].Visible = true;
                    PnllQuotas.Visible = true;
                    PnlVisibilityPatients.Visible = false;
                    InitializeSessionQuotasDetailList();
                    FilterGridViewQuotasDetail();
                    break;
                case 4:
                    GetSelectedMenuItem((int)Session["QuotasDetailNumControl"]);
                    ImgBtnNextPage.Visible = true;
                    ImgBtnPrevPage.Visible = true;
                    ImgBtnDebut.Visible = true;
                    ImgBtnFin.Visible = true;
                    ImgBtnSuiv.Visible = true;
                    ImgBtnPrés.Visible = true;
                    LblStatus.Visible = true;
                    MnuQuotasDetail.Items[0].SubItems[0].Visible = false;
                    MnuQuotasDetail.Items[0].SubItems[1].Visible = false;
                    MnuQuotasDetail.Items[0].SubItems[2].Visible = false;
                    PnllQuotas.Visible = false;
                    PnlVisibilityPatients.Visible = true;
                    PositionFilterGridViewPatients();
                    FilterGridViewPatients();
                    break;
            }
        }

        /// <summary>
        /// Adds the edit and delete tooltips to columns 0 and 1, then applies
        /// Commun.RowAddAttributes and Commun.AddImagesArguments to each bound row.
        /// </summary>
        protected void GVQuotasDetail_RowDataBound(object sender, GridViewRowEventArgs e) {
            Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// Every header click flips the direction kept in Session["QuotasDetailFilter"], whichever
        /// column was clicked. After an ascending sort, clicking another column sorts it
        /// descending. The filter object is changed in place and not stored back into session.
        /// After sorting, the previously selected record is found again by key.
        /// </summary>
        protected void GVQuotasDetail_Sorting(object sender, GridViewSortEventArgs e) {
            QuotasDetail filter = (QuotasDetail)Session["QuotasDetailFilter"];
            if (filter.SortDirection == SortDirection.Ascending.ToString()) {
                filter.SortDirection = SortDirection.Descending.ToString();
            } else {
                filter.SortDirection = SortDirection.Ascending.ToString();
            }
            filter.SortColumn = e.SortExpression;
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSessionQuotasDetail((int)Session["QuotasDetailCurrentIndex"]);
        }

        /// <summary>
        /// Reapplies all four delivery filter textboxes, starting from the full list in session.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e) {
            FilterGridViewQuotasDetail();
        }

        /// <summary>
        /// Selecting a row through the grid goes through the same path as the navigation buttons,
        /// so the session indexes and selection properties stay in step.
        /// </summary>
        protected void GVQuotasDetail_SelectedIndexChanging(object sender, GridViewSelectEventArgs e) {
            InitializeSessionQuotasDetail(e.NewSelectedIndex);
        }

        /// <summary>
        /// Replaces the view with the records from the full session list that pass PrdicateFilter,
        /// then sorts that view with the stored direction and column, then rebinds while keeping
        /// the selection on the same record.
        /// </summary>
        private void FilterGridViewQuotasDetail() {
            CurrentViewList = ((List<QuotasDetail>)Session["QuotasDetailList"]).FindAll(PrdicateFilter);
            SortData();
            FillGridViewQuotasDetail();
        }

        /// <summary>
        /// Returns true to keep a record. A record is dropped as soon as any of the four Commun
        /// checks returns true for its textbox and value, so only records passing all four remain.
        /// The date check is made against LivredDateLabel, not LivredDate.
        /// </summary>
        private bool PrdicateFilter(QuotasDetail obj) {
            if (Commun.IsEqualsNumber(TxtFilterQte, obj.LivredQuantity.ToString())) {
                return false;
            }
            if (Commun.IsEqualsDate(TxtFilterDate, obj.LivredDateLabel)) {
                return false;
            }
            if (Commun.IsEquals(TxtFilterBy, obj.LivredByName)) {
                return false;
            }
            if (Commun.IsEquals(TxtFilterWorkPlace, obj.WorkPlace)) {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Acts on whichever panel Session["QuotasDetailNumControl"] names, and only when the
        /// current page is not already the first. It moves the stored page back by one and redraws
        /// with the first row of that page selected.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["QuotasDetailNumControl"] == 3 && (int)Session["QuotasDetailCurrentPageIndex"] != 0) {
                Session["QuotasDetailCurrentPageIndex"] = (int)Session["QuotasDetailCurrentPageIndex"] - 1;
                FillPageGrid();
            }
            if ((int)Session["QuotasDetailNumControl"] == 4 && (int)Session["VisibilityPatientCurrentPageIndex"] != 0) {
                Session["VisibilityPatientCurrentPageIndex"] = (int)Session["VisibilityPatientCurrentPageIndex"] - 1;
                FillPageGridPatients();
            }
        }

        /// <summary>
        /// Moves forward one page unless the stored page is already the last (PageCount minus 1) of
        /// the grid for the active panel.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["QuotasDetailNumControl"] == 3 && (int)Session["QuotasDetailCurrentPageIndex"] != GVQuotasDetail.PageCount - 1) {
                Session["QuotasDetailCurrentPageIndex"] = (int)Session["QuotasDetailCurrentPageIndex"] + 1;
                FillPageGrid();
            }
            if ((int)Session["QuotasDetailNumControl"] == 4 && (int)Session["VisibilityPatientCurrentPageIndex"] != GVPatient.PageCount - 1) {
                Session["VisibilityPatientCurrentPageIndex"] = (int)Session["VisibilityPatientCurrentPageIndex"] + 1;
                FillPageGridPatients();
            }
        }

        /// <summary>
        /// Jumps to the first page of the active panel's grid, even when it is already showing.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["QuotasDetailNumControl"] == 3) {
                Session["QuotasDetailCurrentPageIndex"] = 0;
                FillPageGrid();
            }
            if ((int)Session["QuotasDetailNumControl"] == 4) {
                Session["VisibilityPatientCurrentPageIndex"] = 0;
                FillPageGridPatients();
            }
        }

        /// <summary>
        /// Moves the selection up one row within the current page. Nothing moves from row 0, and
        /// nothing moves when no row is selected (-1). It never crosses to the previous page.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["QuotasDetailNumControl"] == 3 && GVQuotasDetail.SelectedIndex != 0 && GVQuotasDetail.SelectedIndex != -1) {
                InitializeSessionQuotasDetail(GVQuotasDetail.SelectedIndex - 1);
            }
            if ((int)Session["QuotasDetailNumControl"] == 4 && GVPatient.SelectedIndex != 0 && GVPatient.SelectedIndex != -1) {
                InitializeSessionPatients(GVPatient.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// Moves the selection down one row within the current page and stops at the last row. With
        /// no selection (-1) on a non-empty page, -1 + 1 selects row 0. On an empty grid Rows.Count
        /// minus 1 is also -1, which matches SelectedIndex, so nothing happens.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["QuotasDetailNumControl"] == 3 && GVQuotasDetail.SelectedIndex != GVQuotasDetail.Rows.Count - 1) {
                InitializeSessionQuotasDetail(GVQuotasDetail.SelectedIndex + 1);
            }
            if ((int)Session["QuotasDetailNumControl"] == 4 && GVPatient.SelectedIndex != GVPatient.Rows.Count - 1) {
                InitializeSessionPatients(GVPatient.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Jumps to the last page (PageCount minus 1) unless it is already the stored page.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["QuotasDetailNumControl"] == 3 && (int)Session["QuotasDetailCurrentPageIndex"] != GVQuotasDetail.PageCount - 1) {
                Session["QuotasDetailCurrentPageIndex"] = GVQuotasDetail.PageCount - 1;
                FillPageGrid();
            }
            if ((int)Session["QuotasDetailNumControl"] == 4 && (int)Session["VisibilityPatientCurrentPageIndex"] != GVPatient.PageCount - 1) {
                Session["VisibilityPatientCurrentPageIndex"] = GVPatient.PageCount - 1;
                FillPageGridPatients();
            }
        }

        /// <summary>
        /// Builds a table from the session patient list, with columns named after the GVPatient
        /// headers: text for code and next follow-up date, integers for the four quantities. A
        /// column whose header text is already present is not added again. The DataSet held in
        /// Session["DataSetExcel"] must already exist; its tables are cleared and replaced, so it
        /// only ever holds the latest export.
        /// </summary>
        private DataSet ConvertQuotasPatientListToTable() {
            DataTable table = new DataTable();
            table.Columns.Clear();
            if (!table.Columns.Contains(GVPatient.Columns[0].HeaderText)) {
                table.Columns.Add(GVPatient.Columns[0].HeaderText, typeof(string));
            }
            if (!table.Columns.Contains(GVPatient.Columns[1].HeaderText)) {
                table.Columns.Add(GVPatient.Columns[1].HeaderText, typeof(int));
            }
            if (!table.Columns.Contains(GVPatient.Columns[2].HeaderText)) {
                table.Columns.Add(GVPatient.Columns[2].HeaderText, typeof(int));
            }
            if (!table.Columns.Contains(GVPatient.Columns[3].HeaderText)) {
                table.Columns.Add(GVPatient.Columns[3].HeaderText, typeof(int));
            }
            if (!table.Columns.Contains(GVPatient.Columns[4].HeaderText)) {
                table.Columns.Add(GVPatient.Columns[4].HeaderText, typeof(int));
            }
            if (!table.Columns.Contains(GVPatient.Columns[5].HeaderText)) {
                table.Columns.Add(GVPatient.Columns[5].HeaderText, typeof(string));
            }

            DataRow row;
            // Session["VisibilityPatientList"] has been replaced by the filtered list in
            // FilterGridViewPatients, so the rows here are the patients currently listed, in their
            // current sort order.
            foreach (Patient patient in (List<Patient>)Session["VisibilityPatientList"]) {
                row = table.NewRow();
                row[0] = patient.PatientCode;
                row[1] = patient.BayedQuantity.ToString();
                row[2] = patient.TotalOfferedQuantity.ToString();
                row[3] = patient.NeededOfferedQuantity.ToString();
                row[4] = patient.NextOfferedQuantity.ToString();
                row[5] = patient.NextFollowUpDate;
                table.Rows.Add(row);
            }

            DataSet dataSet = (DataSet)Session["DataSetExcel"];
            dataSet.Tables.Clear();
            dataSet.Tables.Add(table);
            return dataSet;
        }

        /// <summary>
        /// Builds the delivery export table. The four headers are set again first, so the column
        /// names are the localized texts whatever the grid currently shows. Rows are taken from the
        /// full Session["QuotasDetailList"], while ImgBtnExport_Click builds its edition data from
        /// CurrentViewList.
        /// </summary>
        private DataSet ConvertQuotasDoctorsListToTable() {
            GVQuotasDetail.Columns[2].HeaderText = Resources.Projects.LblLivredDate;
            GVQuotasDetail.Columns[3].HeaderText = Resources.Projects.LblQte;
            GVQuotasDetail.Columns[4].HeaderText = Resources.Projects.LblLivredBy;
            GVQuotasDetail.Columns[5].HeaderText = Resources.Projects.LblQuotasWorkPlace;

            DataTable table = new DataTable();
            table.Columns.Clear();
            if (!table.Columns.Contains(GVQuotasDetail.Columns[2].HeaderText)) {
                table.Columns.Add(GVQuotasDetail.Columns[2].HeaderText, typeof(DateTime));
            }
            if (!table.Columns.Contains(GVQuotasDetail.Columns[3].HeaderText)) {
                table.Columns.Add(GVQuotasDetail.Columns[3].HeaderText, typeof(int));
            }
            if (!table.Columns.Contains(GVQuotasDetail.Columns[4].HeaderText)) {
                table.Columns.Add(GVQuotasDetail.Columns[4].HeaderText, typeof(string));
            }
            if (!table.Columns.Contains(GVQuotasDetail.Columns[5].HeaderText)) {
                table.Columns.Add(GVQuotasDetail.Columns[5].HeaderText, typeof(string));
            }

            DataRow row;
            foreach (QuotasDetail detail in (List<QuotasDetail>)Session["QuotasDetailList"]) {
                row = table.NewRow();
                row[0] = detail.LivredDate;
                row[1] = detail.LivredQuantity.ToString();
                row[2] = detail.LivredByName;
                row[3] = detail.WorkPlace;
                table.Rows.Add(row);
            }

            DataSet dataSet = (DataSet)Session["DataSetExcel"];
            dataSet.Tables.Clear();
            dataSet.Tables.Add(table);
            return dataSet;
        }

        /// <summary>
        /// Exports whichever panel is visible. It prepares edition rows, the filter captions, a
        /// title, a report path and a file name through Edition.InitDataExport, and keeps the grid
        /// in Session["GridView"]. It opens the export-option popup when there are rows, or shows
        /// the empty-data message otherwise. The table conversion that follows refreshes
        /// Session["DataSetExcel"]; its return value is not used.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e) {
            if (PnlVisibilityPatients.Visible) {
                List<EditionData> data = QuotasDetailListEdition((List<Patient>)Session["VisibilityPatientList"]);
                List<EditionFilter> filters = LstDetailFilter();
                Edition.InitDataExport(GetTitle(), data, filters, GetPath(), "", "", GetFileName());
                Session["GridView"] = GVPatient;
                if (data.Count != 0) {
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx?Mode=Quotas','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                } else {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
                }
                ConvertQuotasPatientListToTable();
            }
            if (PnllQuotas.Visible) {
                List<EditionData> data = LivredQuotasEdition(CurrentViewList);
                List<EditionFilter> filters = LivredQuotasFilter();
                Edition.InitDataExport(GetTitle(), data, filters, GetPath(), "", "", GetFileName());
                Session["GridView"] = GVQuotasDetail;
                if (data.Count != 0) {
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx?Mode=Quotas','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                } else {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
                }
                ConvertQuotasDoctorsListToTable();
            }
        }

        /// <summary>
        /// Clears the user's temporary files through Commun.ClearTemp, then builds the name from
        /// the user and the part of the page title after the last colon, skipping the colon and the
        /// space after it. "Projects : Quotas" has its colon at 9, so the text from 11 gives
        /// "user_Quotas". A title with no colon gives -1 + 2 = 1 and loses its first character.
        /// </summary>
        private string GetFileName() {
            Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Chooses the report definition for the visible panel. If neither panel is visible the
        /// path is empty; if both were visible the delivery report would win.
        /// </summary>
        private string GetPath() {
            string path = "";
            if (PnlVisibilityPatients.Visible) {
                path = HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/QuotuaPatientDetailList.rpt");
            }
            if (PnllQuotas.Visible) {
                path = HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/LivredQuotuaDetailList.rpt");
            }
            return path;
        }

        /// <summary>
        /// Looks up the intervening party to append its full name to the title. The patient title
        /// uses a fixed resource; the delivery title uses the reference label stored under the
        /// quota treatment code plus "01" in the "SIMEDITION" references.
        /// </summary>
        private string GetTitle() {
            string keyCode = Commun.QUOTAMANAGEMENTTREAT + "01";
            string title = "";
            Objects.Commun.Intervening intervening = BLL.CommunManager.InterveningGet("Code", InterveningKey, Profile.Culture);
            if (PnlVisibilityPatients.Visible) {
                title = Resources.Projects.MnuQuotasPatient + " : " + intervening.FullName;
            }
            if (PnllQuotas.Visible) {
                title = BLL.CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture) + " : " + intervening.FullName;
            }
            return title;
        }

        /// <summary>
        /// Pairs each patient column header with the text of its filter box so the export can show
        /// which filters produced the data.
        /// </summary>
        private List<EditionFilter> LstDetailFilter() {
            List<EditionFilter> filters = new List<EditionFilter>();
            filters.Add(new EditionFilter(GVPatient.Columns[0].HeaderText, TxtPatientFilterPatientCode.Text));
            filters.Add(new EditionFilter(GVPatient.Columns[1].HeaderText, TxtPatientFilterBayedOffred.Text));
            filters.Add(new EditionFilter(GVPatient.Columns[2].HeaderText, TxtPatientFilterTotalOffred.Text));
            filters.Add(new EditionFilter(GVPatient.Columns[3].HeaderText, TxtPatientFilterNeededOffred.Text));
            filters.Add(new EditionFilter(GVPatient.Columns[4].HeaderText, TxtPatientFilterNextOffred.Text));
            filters.Add(new EditionFilter(GVPatient.Columns[5].HeaderText, TxtPatientFilterNextVisiteDate.Text));
            return filters;
        }

        /// <summary>
        /// Maps each patient to DataField1 to DataField6 in grid column order, with the quantities
        /// as text. DataField10 carries the user's theme on every row.
        /// </summary>
        public List<EditionData> QuotasDetailListEdition(List<Patient> lstData) {
            List<EditionData> data = new List<EditionData>();
            EditionData item;
            foreach (Patient patient in lstData) {
                item = new EditionData();
                item.DataField1 = patient.PatientCode;
                item.DataField2 = patient.BayedQuantity.ToString();
                item.DataField3 = patient.TotalOfferedQuantity.ToString();
                item.DataField4 = patient.NeededOfferedQuantity.ToString();
                item.DataField5 = patient.NextOfferedQuantity.ToString();
                item.DataField6 = patient.NextFollowUpDate;
                item.DataField10 = Profile.Theme;
                data.Add(item);
            }
            return data;
        }

        /// <summary>
        /// Pairs each visible delivery column header with its filter box text, in column order from
        /// 2 to 5.
        /// </summary>
        private List<EditionFilter> LivredQuotasFilter() {
            List<EditionFilter> filters = new List<EditionFilter>();
            filters.Add(new EditionFilter(GVQuotasDetail.Columns[2].HeaderText, TxtFilterDate.Text));
            filters.Add(new EditionFilter(GVQuotasDetail.Columns[3].HeaderText, TxtFilterQte.Text));
            filters.Add(new EditionFilter(GVQuotasDetail.Columns[4].HeaderText, TxtFilterBy.Text));
            filters.Add(new EditionFilter(GVQuotasDetail.Columns[5].HeaderText, TxtFilterWorkPlace.Text));
            return filters;
        }

        /// <summary>
        /// Maps each delivery in the given list to four text fields in grid column order, using
        /// LivredDateLabel for the date. DataField10 carries the user's theme.
        /// </summary>
        public List<EditionData> LivredQuotasEdition(List<QuotasDetail> lstData) {
            List<EditionData> data = new List<EditionData>();
            EditionData item;
            foreach (QuotasDetail detail in lstData) {
                item = new EditionData();
                item.DataField1 = detail.LivredDateLabel.ToString();
                item.DataField2 = detail.LivredQuantity.ToString();
                item.DataField3 = detail.LivredByName;
                item.DataField4 = detail.WorkPlace;
                item.DataField10 = Profile.Theme;
                data.Add(item);
            }
            return data;
        }

        /// <summary>
        /// Used after the stored page index has changed. InitializeSessionQuotasDetail(0) applies
        /// that page and selects its first row; then the page label is written. An empty grid shows
        /// "0 / 0", and otherwise the page is shown 1-based, so PageIndex 2 of 5 reads "3 / 5".
        /// </summary>
        private void FillPageGrid() {
            InitializeSessionQuotasDetail(0);
            if (GVQuotasDetail.Rows.Count == 0) {
                LblStatus.Text = " Page : " + GVQuotasDetail.PageIndex.ToString() + " / " + GVQuotasDetail.PageCount.ToString();
            } else {
                LblStatus.Text = " Page : " + (GVQuotasDetail.PageIndex + 1).ToString() + " / " + GVQuotasDetail.PageCount.ToString();
            }
            FillLblCurrentItemQuotas();
        }

        /// <summary>
        /// Shows the selected record's position in the whole view, not just the page, by converting
        /// the page row with Commun.GetIndex and adding 1, over CurrentViewList.Count. It also
        /// rewrites the page label with the same rule as FillPageGrid.
        /// </summary>
        private void FillLblCurrentItemQuotas() {
            if (GVQuotasDetail.Rows.Count > 0) {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVQuotasDetail, GVQuotasDetail.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            } else {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            if (GVQuotasDetail.Rows.Count == 0) {
                LblStatus.Text = " Page : " + GVQuotasDetail.PageIndex.ToString() + " / " + GVQuotasDetail.PageCount.ToString();
            } else {
                LblStatus.Text = " Page : " + (GVQuotasDetail.PageIndex + 1).ToString() + " / " + GVQuotasDetail.PageCount.ToString();
            }
        }

        /// <summary>
        /// A record matches when both its intervening key and its delivery date equal the values
        /// stored for the current selection.
        /// </summary>
        private bool PrdicateKey(QuotasDetail obj) {
            return obj.InterveningKey == InterveningKey && obj.LivredDate == LivredDate;
        }

        /// <summary>
        /// Turns the selected record's position in the whole view into a row and a page. With
        /// PageSize 10, position 23 becomes row 3 on page 2. If the record is not found (-1), the
        /// stored indexes are left as they were.
        /// </summary>
        public void SetNewIndexs() {
            int index = CurrentViewList.FindIndex(PrdicateKey);
            if (index != -1) {
                Session["QuotasDetailCurrentIndex"] = index % GVQuotasDetail.PageSize;
                Session["QuotasDetailCurrentPageIndex"] = index / GVQuotasDetail.PageSize;
            }
        }

        /// <summary>
        /// Sorts the view in place with the QuotasDetailCollection comparer, built from the
        /// direction and column kept on the session filter object. Session["QuotasDetailFilter"]
        /// must already hold a QuotasDetail.
        /// </summary>
        private void SortData() {
            QuotasDetail filter = (QuotasDetail)Session["QuotasDetailFilter"];
            CurrentViewList.Sort(new QuotasDetailCollection(filter.SortDirection, filter.SortColumn));
        }

        /// <summary>
        /// Applies the shared row attributes and theme to each patient row; this grid has no edit
        /// or delete image columns to set up.
        /// </summary>
        protected void GVPatient_RowDataBound(object sender, GridViewRowEventArgs e) {
            Commun.RowAddAttributes(e, this, Page, Profile.Theme);
        }

        protected void GVPatient_SelectedIndexChanging(object sender, GridViewSelectEventArgs e) {
            InitializeSessionPatients(e.NewSelectedIndex);
        }

        /// <summary>
        /// The patient sort direction is kept in Session["RefSortDirection"]. On the first click it
        /// is set to Ascending and then flipped at once, so the first sort is descending. The
        /// session patient list is sorted in place, including when it holds only the filtered
        /// subset.
        /// </summary>
        protected void GVPatient_Sorting(object sender, GridViewSortEventArgs e) {
            if (Session["RefSortDirection"] == null) {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString())) {
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            } else {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            Session["SortExpression"] = e.SortExpression;
            ((List<Patient>)Session["VisibilityPatientList"]).Sort(new PatientCollection(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString()));
            FillGridViewPatients();
        }

        /// <summary>
        /// Sets the selected patient row and applies the stored patient page. The row index is not
        /// range-checked and the grid is not rebound here, so callers bind before or after.
        /// Requires Session["VisibilityPatientCurrentPageIndex"] to hold an int.
        /// </summary>
        private void InitializeSessionPatients(int value) {
            GVPatient.SelectedIndex = value;
            Session["VisibilityPatientCurrentIndex"] = value;
            GVPatient.UpdateAfterCallBack = true;
            GVPatient.PageIndex = (int)Session["VisibilityPatientCurrentPageIndex"];
            GVPatient.UpdateAfterCallBack = true;
            FillLblCurrentItemPatients();
        }

        /// <summary>
        /// Fetches the patients for the project and intervening key into
        /// Session["VisibilityPatientList"], overwriting any filtered list stored there.
        /// </summary>
        private void InitializeSessionListPatients() {
            Session["VisibilityPatientList"] = BLL.ProjectManager.VisibilityPatients("Intervening", "0", 100, ProjectCode, "", "", InterveningKey, "2", "", Profile.Culture);
        }

        /// <summary>
        /// Binds the session patient list, reapplies the stored row and page, writes the page label
        /// (0 / 0 when empty, otherwise 1-based), sizes the grid and filter panel through
        /// Commun.ShowScroll, and updates the item counter.
        /// </summary>
        public void FillGridViewPatients() {
            GVPatient.DataSource = (List<Patient>)Session["VisibilityPatientList"];
            GVPatient.DataBind();
            InitializeSessionPatients((int)Session["VisibilityPatientCurrentIndex"]);
            GVPatient.UpdateAfterCallBack = true;

            if (GVPatient.Rows.Count == 0) {
                LblStatus.Text = " Page : " + GVPatient.PageIndex.ToString() + " / " + GVPatient.PageCount.ToString();
            } else {
                LblStatus.Text = " Page : " + (GVPatient.PageIndex + 1).ToString() + " / " + GVPatient.PageCount.ToString();
            }
            Commun.ShowScroll(GVPatient, Unit.Pixel(974), PnlFilterPatient, TxtPatientFilterNextVisiteDate, Unit.Pixel(274), 6);
            FillLblCurrentItemPatients();
        }

        /// <summary>
        /// Restores the patient-code filter text from the session filter object when its Flag is
        /// set, and clears it otherwise. Only the patient-code box is restored; the other five
        /// filter boxes keep their values.
        /// </summary>
        private void PositionFilterGridViewPatients() {
            Patient filter = (Patient)Session["VisibilityPatientFilter"];
            if (filter.Flag) {
                TxtPatientFilterPatientCode.Text = filter.PatientCode;
                return;
            }
            TxtPatientFilterPatientCode.Text = "";
        }

        /// <summary>
        /// Always refetches the full list first, so each filter pass starts from all patients and
        /// not from the previous result. Each patient's Flag is used as a keep marker: it starts
        /// true and is cleared if any of the six Commun checks returns true. The filtered list then
        /// replaces the session list, so later sorting, paging, counting and export all work on
        /// that subset.
        /// </summary>
        private void FilterGridViewPatients() {
            InitializeSessionListPatients();
            List<Patient> filtered = new List<Patient>();
            foreach (Patient patient in (List<Patient>)Session["VisibilityPatientList"]) {
                patient.Flag = true;
                if (Commun.IsEquals(TxtPatientFilterPatientCode, patient.PatientCode)) {
                    patient.Flag = false;
                }
                if (Commun.IsEqualsNumber(TxtPatientFilterBayedOffred, patient.BayedQuantity.ToString())) {
                    patient.Flag = false;
                }
                if (Commun.IsEqualsNumber(TxtPatientFilterTotalOffred, patient.TotalOfferedQuantity.ToString())) {
                    patient.Flag = false;
                }
                if (Commun.IsEqualsNumber(TxtPatientFilterNeededOffred, patient.NeededOfferedQuantity.ToString())) {
                    patient.Flag = false;
                }
                if (Commun.IsEqualsNumber(TxtPatientFilterNextOffred, patient.NextOfferedQuantity.ToString())) {
                    patient.Flag = false;
                }
                if (Commun.IsEquals(TxtPatientFilterNextVisiteDate, patient.NextFollowUpDate)) {
                    patient.Flag = false;
                }
                if (patient.Flag) {
                    filtered.Add(patient);
                }
            }
            ((Patient)Session["VisibilityPatientFilter"]).PatientCode = TxtPatientFilterPatientCode.Text;
            Session["VisibilityPatientList"] = filtered;
            FillGridViewPatients();
        }

        /// <summary>
        /// Reruns the patient filtering with the current contents of all six patient filter boxes.
        /// </summary>
        protected void ImgBtnPatientFilter1_Click(object sender, ImageClickEventArgs e) {
            FilterGridViewPatients();
        }

        /// <summary>
        /// Applies the new stored page and selects row 0 before binding, so the page being bound is
        /// the one just chosen, then writes the page label and counter.
        /// </summary>
        private void FillPageGridPatients() {
            InitializeSessionPatients(0);
            GVPatient.DataSource = (List<Patient>)Session["VisibilityPatientList"];
            GVPatient.DataBind();
            if (GVPatient.Rows.Count == 0) {
                LblStatus.Text = " Page : " + GVPatient.PageIndex.ToString() + " / " + GVPatient.PageCount.ToString();
            } else {
                LblStatus.Text = " Page : " + (GVPatient.PageIndex + 1).ToString() + " / " + GVPatient.PageCount.ToString();
            }
            FillLblCurrentItemPatients();
        }

        /// <summary>
        /// The position shown is SelectedIndex + 1 within the current page, not within the whole
        /// list, over the total number of patients in session. The first row of the second page
        /// therefore reads "1 / N".
        /// </summary>
        private void FillLblCurrentItemPatients() {
            if (GVPatient.Rows.Count > 0) {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (GVPatient.SelectedIndex + 1) + " / " + ((List<Patient>)Session["VisibilityPatientList"]).Count;
                return;
            }
            LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }

        public Modules_Projects_Controls_QuotasDetailList() {
        }
    }
}
