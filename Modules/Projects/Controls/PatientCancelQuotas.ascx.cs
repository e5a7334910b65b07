/*
 * Shows one patient's quotas in a paged, filterable, sortable grid and lets a user holding the
 * UPDATE treatment authorization change a quota's offered quantity. On first load the project and
 * patient codes come from the query string, the full quota list is loaded into session, and each
 * filter or sort builds a separate view list in session that the grid binds to. The selection
 * survives rebinding because the selected row's form code and quota date are kept in session and
 * looked up again in the view to recompute the row and page indexes. Session must already hold the
 * filter object and integer entries for the current row and page before the first load, since
 * these are cast without checks. A saved edit adjusts the patient's quantity totals and the next
 * visit's flag, runs the delete by patient code and then inserts every quota in the session list,
 * and reloads the window that opened this one.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_PatientCancelQuotas : System.Web.UI.UserControl
    {

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }
        /// <summary>
        /// The getter never returns null: on first access it stores and returns an empty list. The
        /// list holds the filtered, sorted rows the grid binds to, and its count is the total shown
        /// in the item label.
        /// </summary>
        public List<Objects.Projects.QuotasPatient> CurrentViewList
        {
            get
            {
                if (Session["QuotasPatientCurrentViewList"] != null)
                {
                    return (List<Objects.Projects.QuotasPatient>)Session["QuotasPatientCurrentViewList"];
                }
                else
                {
                    Session["QuotasPatientCurrentViewList"] = new List<Objects.Projects.QuotasPatient>();
                    return (List<Objects.Projects.QuotasPatient>)Session["QuotasPatientCurrentViewList"];
                }
            }
            set { Session["QuotasPatientCurrentViewList"] = value; }
        }
        /// <summary>
        /// Each code property returns an empty string when its session entry is absent, so callers
        /// compare against "" rather than null.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["CancelQuotas_ProjectCode"] != null)
                    return (Session["CancelQuotas_ProjectCode"].ToString());
                else
                    return ("");
            }
            set { Session["CancelQuotas_ProjectCode"] = value; }
        }
        public string FormCode
        {
            get
            {
                if (Session["CancelQuotas_FormCode"] != null)
                    return (Session["CancelQuotas_FormCode"].ToString());
                else
                    return ("");
            }
            set { Session["CancelQuotas_FormCode"] = value; }
        }
        /// <summary>
        /// The date is stored as a DateTime but read back through ToString and Convert.ToDateTime;
        /// DateTime.MinValue stands for "no row selected".
        /// </summary>
        public DateTime FollowUpDate
        {
            get
            {
                if (Session["CancelQuotas_FollowUpDate"] != null)
                    return (Convert.ToDateTime(Session["CancelQuotas_FollowUpDate"].ToString()));
                else
                    return (DateTime.MinValue);
            }
            set { Session["CancelQuotas_FollowUpDate"] = value; }
        }
        public string PatientCode
        {
            get
            {
                if (Session["CancelQuotas_PatientCode"] != null)
                    return (Session["CancelQuotas_PatientCode"].ToString());
                else
                    return ("");
            }
            set { Session["CancelQuotas_PatientCode"] = value; }
        }
        /// <summary>
        /// Reads as false unless the session entry exists and converts to true.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                return (Session["CancelQuotas_IsAuthorized"] != null && Convert.ToBoolean(Session["CancelQuotas_IsAuthorized"]));
            }
            set { Session["CancelQuotas_IsAuthorized"] = value; }
        }
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Runs on every request, postbacks included, before the first-load branch.
            AddSabierToControls();
            if (!IsPostBack)
            {
                InitilizationGlobalization();
                // When a code is missing from the query string, the value left in session by an
                // earlier request stays in use.
                if (Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }
                if (Request.QueryString["PatientCode"] != null)
                {
                    PatientCode = Request.QueryString["PatientCode"].ToString();
                }
                // The order matters: the list must be loaded before it is filtered, and
                // PositionFilter must fill the boxes before FilterGridView copies their text back
                // into the session filter.
                InitializeSessionList();
                PositionFilter();
                FilterGridView();
                // The codes can come straight from the query string, so they are HTML-encoded
                // before display.
                LblPatientCode.Text = HttpUtility.HtmlEncode(ProjectCode + " : " + PatientCode);
            }
        }
        private void InitilizationGlobalization()
        {
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnQuotasPatientFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnQuotasPatientFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnQuotasPatientFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnQuotasPatientFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnQuotasPatientFilter5.ToolTip = Resources.Commun.LblFilter;
            // Column indexes are tied to the grid's column layout; column 0 is hidden by default.
            GVQuotasPatients.Columns[1].HeaderText = Resources.Projects.LblDoctor;
            GVQuotasPatients.Columns[2].HeaderText = Resources.Projects.LblFollowupLabel;
            GVQuotasPatients.Columns[3].HeaderText = Resources.Projects.LblEchantillon;
            GVQuotasPatients.Columns[4].HeaderText = Resources.Projects.LblLivredDate;
            GVQuotasPatients.Columns[5].HeaderText = Resources.Projects.LblComment;
            GVQuotasPatients.Columns[0].Visible = false;
            List<Objects.Users.TreatmentAuthorization> lstAuthorization = new List<Objects.Users.TreatmentAuthorization>();
            lstAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.PATIENTMANAGERTREAT, Profile.Culture);
            foreach (var objAuthorization in lstAuthorization)
            {
                // A single entry with code "UPDATE" is enough to show column 0; IsAuthorized is
                // only ever set to true here.
                if (objAuthorization.AuthorizationCode == "UPDATE")
                {
                    GVQuotasPatients.Columns[0].Visible = true;
                    IsAuthorized = true;
                }
            }
            GVQuotasPatients.DataBind();
        }
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }
        private void BindData()
        {
            GVQuotasPatients.DataSource = CurrentViewList;
            GVQuotasPatients.DataBind();
            GVQuotasPatients.UpdateAfterCallBack = true;
        }
        private void PositionFilter()
        {
            // Flag becomes true once FilterGridView has run, so later loads restore the saved
            // filter text; otherwise the boxes are cleared.
            if (((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).Flag)
            {
                TxtFilterQuotasDoctorName.Text = ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).DoctorName;
                TxtFilterQuotasFormLabel.Text = ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).FormLabel;
                TxtFilterQuotasOfferedQuantityLabel.Text = ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).OfferedQuantityLabel;
            }
            else
            {
                TxtFilterQuotasDoctorName.Text = "";
                TxtFilterQuotasFormLabel.Text = "";
                TxtFilterQuotasOfferedQuantityLabel.Text = "";
            }
        }
        private bool PrdicateFilter(QuotasPatient objQuotasPatient)
        {
            // A row is kept only when all four checks return false; the first check that returns
            // true rejects it at once.
            if (Commun.IsEquals(TxtFilterQuotasDoctorName, objQuotasPatient.DoctorName))
            {
                return (false);
            }
            if (Commun.IsEquals(TxtFilterQuotasFormLabel, objQuotasPatient.FormLabel))
            {
                return (false);
            }
            if (Commun.IsEqualsDate(TxtFilterQuotasFollowUpDateLabel, objQuotasPatient.QuotasDateLabel))
            {
                return (false);
            }
            if (Commun.IsEquals(TxtFilterQuotasOfferedQuantityLabel, objQuotasPatient.OfferedQuantityLabel))
            {
                return (false);
            }
            return (true);
        }
        private void FilterGridView()
        {
            ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).Flag = true;
            ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).DoctorName = TxtFilterQuotasDoctorName.Text;
            ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).FormLabel = TxtFilterQuotasFormLabel.Text;
            ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).OfferedQuantityLabel = TxtFilterQuotasOfferedQuantityLabel.Text;
            // FindAll builds a new list holding the same object references, so the full session
            // list keeps every row while a change made to an item in the view also changes that
            // item in the full list.
            CurrentViewList = ((List<Objects.Projects.QuotasPatient>)Session["CancelQuotasPatientList"]).FindAll(PrdicateFilter);
            // Sorting happens before the grid is filled so SetNewIndexs finds the selected item's
            // position in sorted order.
            SortData();
            FillGridView();
        }
        private void FillGridView()
        {
            BindData();
            // SetNewIndexs runs before InitializeSession so the stored row and page point to
            // wherever the previously selected item now sits.
            SetNewIndexs();
            InitializeSession((int)Session["CancelQuotasPatientCurrentIndex"]);
            Commun.ShowScroll(GVQuotasPatients, Unit.Pixel(800), PnlQuotasPatientFilter, TxtFilterComment, Unit.Pixel(192), 9);
            FillLblCurrentItem();
        }
        private void InitializeSessionList()
        {
            // Every call reloads from the store and replaces the full list, dropping any in-memory
            // changes.
            Session["CancelQuotasPatientList"] = BLL.ProjectManager.QuotasPatientList("PatientCode", ProjectCode, PatientCode, "", Profile.Culture);
        }
        private void InitializeSession(int value)
        {
            // Indexes at or beyond the row count of the page currently bound fall back to the
            // first row; negative values pass through, and -1 clears the selection.
            if (value >= GVQuotasPatients.Rows.Count)
                value = 0;
            GVQuotasPatients.SelectedIndex = value;
            Session["CancelQuotasPatientCurrentIndex"] = value;
            // The stored page is applied only if it still exists; for example, a stored page 3
            // with a PageCount of 2 keeps the grid's page and writes it back to session.
            if ((int)Session["CancelQuotasPatientCurrentPageIndex"] < GVQuotasPatients.PageCount)
                GVQuotasPatients.PageIndex = (int)Session["CancelQuotasPatientCurrentPageIndex"];
            else
                Session["CancelQuotasPatientCurrentPageIndex"] = GVQuotasPatients.PageIndex;
            // Rebinding makes the new page index take effect, so SelectedDataKey is read from the
            // rows of that page.
            BindData();
            // SelectedDataKey is null when nothing is selected; the two keys saved here are what
            // PrdicateKey matches on.
            if (GVQuotasPatients.SelectedDataKey != null)
            {
                FormCode = GVQuotasPatients.SelectedDataKey["FormCode"].ToString();
                FollowUpDate = Convert.ToDateTime(GVQuotasPatients.SelectedDataKey["QuotasDate"].ToString());
            }
            else
            {
                FormCode = "";
                FollowUpDate = DateTime.MinValue;
            }
            FillLblCurrentItem();
        }
        protected void GVQuotasPatients_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Header and footer rows have a RowIndex of -1 and are skipped.
            if (e.Row.RowIndex >= 0)
            {
                TextBox TxtOfferedQuantity = (TextBox)e.Row.FindControl("TxtOfferedQuantity");
                // The box is found only in rows that contain it, so other rows get no numeric
                // handling.
                if (TxtOfferedQuantity != null)
                {
                    Commun.TextBoxNumerique(TxtOfferedQuantity);
                }
            }
            Commun.RowAddAttributes(e, this, Page, Profile.Theme);
        }
        protected void GVQuotasPatients_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }
        protected void GVQuotasPatients_Sorting(object sender, GridViewSortEventArgs e)
        {
            // The direction flips on every sort click, even when the column changes, so the first
            // click on a new column can give descending order.
            if (((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).SortDirection == SortDirection.Ascending.ToString())
                ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).SortDirection = SortDirection.Descending.ToString();
            else
                ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).SortDirection = SortDirection.Ascending.ToString();
            ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).SortColumn = e.SortExpression;
            SortData();
            BindData();
            // SetNewIndexs after sorting keeps the selection on the same item rather than on the
            // same row position.
            SetNewIndexs();
            InitializeSession((int)Session["CancelQuotasPatientCurrentIndex"]);
        }
        protected void ImgBtnQuotasPatientFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridView();
        }
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Page 0 is the lower bound; FillPageGrid applies the new page and selects its first
            // row.
            if ((int)Session["CancelQuotasPatientCurrentPageIndex"] != 0)
            {
                Session["CancelQuotasPatientCurrentPageIndex"] = (int)Session["CancelQuotasPatientCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at the last page, PageCount - 1.
            if ((int)Session["CancelQuotasPatientCurrentPageIndex"] != (GVQuotasPatients.PageCount - 1))
            {
                Session["CancelQuotasPatientCurrentPageIndex"] = (int)Session["CancelQuotasPatientCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["CancelQuotasPatientCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // -1 means no selection; the move stays within the current page and never crosses to
            // the previous one.
            if (GVQuotasPatients.SelectedIndex != 0 && GVQuotasPatients.SelectedIndex != -1)
            {
                InitializeSession(GVQuotasPatients.SelectedIndex - 1);
            }
        }
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves down within the current page only; from no selection (-1) it selects row 0.
            if (GVQuotasPatients.SelectedIndex != (GVQuotasPatients.Rows.Count - 1))
            {
                InitializeSession(GVQuotasPatients.SelectedIndex + 1);
            }
        }
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["CancelQuotasPatientCurrentPageIndex"] != (GVQuotasPatients.PageCount - 1))
            {
                Session["CancelQuotasPatientCurrentPageIndex"] = GVQuotasPatients.PageCount - 1;
                FillPageGrid();
            }
        }
        private void FillPageGrid()
        {
            // Selects the first row; InitializeSession also applies the page index just stored in
            // session.
            InitializeSession(0);
            if (GVQuotasPatients.Rows.Count == 0)
            {
                // With no rows the raw index is shown, such as "Page : 0 / 0"; otherwise it is
                // 1-based, so PageIndex 2 of 5 shows "3 / 5".
                LblStatus.Text = " Page : " + (GVQuotasPatients.PageIndex).ToString() + " / " + GVQuotasPatients.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVQuotasPatients.PageIndex + 1).ToString() + " / " + GVQuotasPatients.PageCount.ToString();
            }
            FillLblCurrentItem();
        }
        private void FillLblCurrentItem()
        {
            if (GVQuotasPatients.Rows.Count > 0)
            {
                // The total is the count of the whole filtered view, not just the rows on this
                // page.
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVQuotasPatients, GVQuotasPatients.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
            if (GVQuotasPatients.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + (GVQuotasPatients.PageIndex).ToString() + " / " + GVQuotasPatients.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVQuotasPatients.PageIndex + 1).ToString() + " / " + GVQuotasPatients.PageCount.ToString();
            }
        }
        protected void GVQuotasPatients_RowEditing(object sender, GridViewEditEventArgs e)
        {
            // An edit request is ignored while another row is already in edit mode.
            if (GVQuotasPatients.EditIndex == -1)
            {
                // Selecting the row first stores its form code and date, so SetNewIndexs inside
                // FillGridView locates the same row again.
                InitializeSession(e.NewEditIndex);
                GVQuotasPatients.EditIndex = e.NewEditIndex;
                // Row clicks are switched off while editing; the exits of UpdateQuotasPatients
                // that rebind set DoubleClick again.
                GVQuotasPatients.RowClickEvent = AnthemExtensions.RowClickEvent.None;
                FillGridView();
            }
        }
        protected void GVQuotasPatients_RowUpdating(object sender, GridViewUpdateEventArgs e)
        {            
            // Edit mode is cleared before the update so every rebind that follows shows read-only
            // rows.
            GVQuotasPatients.EditIndex = -1;
            UpdateQuotasPatients(e);
        }
        protected void UpdateQuotasPatients(System.Web.UI.WebControls.GridViewUpdateEventArgs e)
        {
            TextBox TxtOfferedQuantity = (TextBox)GVQuotasPatients.Rows[e.RowIndex].FindControl("TxtOfferedQuantity");
            TextBox TxtOldOfferedQuantity = (TextBox)GVQuotasPatients.Rows[e.RowIndex].FindControl("OldTxtOfferedQuantity");
            // A missing box or an empty new value leaves edit mode without saving anything.
            if (TxtOldOfferedQuantity == null || TxtOfferedQuantity == null || string.IsNullOrEmpty(TxtOfferedQuantity.Text))
            {
                GVQuotasPatients.EditIndex = -1;
                GVQuotasPatients.RowClickEvent = AnthemExtensions.RowClickEvent.DoubleClick;
                FillGridView();
                return;
            }
            // Convert.ToInt32 throws a FormatException on text that is not a whole number.
            int intOfferedQuantity = Convert.ToInt32(TxtOfferedQuantity.Text);
            int intOldOfferedQuantity = Convert.ToInt32(TxtOldOfferedQuantity.Text);
            // The change is new minus old; for example, old 5 and new 8 give 3, and lowering the
            // quantity gives a negative value.
            int intModifierOfferedQuantity = intOfferedQuantity - intOldOfferedQuantity;
            // An unchanged quantity leaves edit mode without touching the store.
            if (intModifierOfferedQuantity == 0)
            {
                GVQuotasPatients.EditIndex = -1;
                GVQuotasPatients.RowClickEvent = AnthemExtensions.RowClickEvent.DoubleClick;
                FillGridView();
                return;
            }
            Objects.Projects.Patient objPatient = new Objects.Projects.Patient();
            objPatient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);
            Objects.Projects.QuotasPatient objQuotasPatient = new Objects.Projects.QuotasPatient();
            // Returns without rebinding when the index from Commun.GetIndex exceeds the view
            // count.
            if (Commun.GetIndex(GVQuotasPatients, (int)Session["CancelQuotasPatientCurrentIndex"]) > CurrentViewList.Count)
            { return; }
            // This object is the same instance held in the full session list, so changing it here
            // changes what gets reinserted below.
            objQuotasPatient = CurrentViewList[Commun.GetIndex(GVQuotasPatients, (int)Session["CancelQuotasPatientCurrentIndex"])];
            // When no patient is found nothing is written, but the grid is still reloaded and
            // refiltered below.
            if (!string.IsNullOrEmpty(objPatient.PatientCode))
            {
                Objects.Projects.PatientResponsibilitie objPatientResponsibilitie = new Objects.Projects.PatientResponsibilitie();
                // Looks up the responsibility for the period containing the selected quota's
                // follow-up date.
                objPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, PatientCode, FollowUpDate, Profile.Culture);
                if (string.IsNullOrEmpty(objPatientResponsibilitie.DoctorKey))
                {
                    // "#1" in the message is replaced by the follow-up date.
                    BLL.MessageManager.AlertMsg(Resources.Messages.LblPatientHaventPrisenEnChargeInThisDate.Replace("#1", FollowUpDate.ToShortDateString()));
                    GVQuotasPatients.EditIndex = -1;
                    GVQuotasPatients.RowClickEvent = AnthemExtensions.RowClickEvent.DoubleClick;
                    FillGridView();
                    return;
                }
                // For example, Next 10 and Total 20 with a change of 3 become Next 7 and Total 23.
                objPatient.NextOfferedQuantity = objPatient.NextOfferedQuantity - intModifierOfferedQuantity;
                objPatient.TotalOfferedQuantity = objPatient.TotalOfferedQuantity + intModifierOfferedQuantity;
                objPatient.CreatedDate = System.DateTime.Now;
                objPatient.CreatedBy = Page.User.Identity.Name;
                objPatient.ModifiedDate = System.DateTime.Now;
                objPatient.ModifiedBy = Page.User.Identity.Name;
                objPatient.LastUpdate = System.DateTime.Now;
                BLL.ProjectManager.PatientUpdate("QteOutOfVisite", objPatient);
                Objects.Projects.FollowUp objFollowUp = new Objects.Projects.FollowUp();
                objFollowUp = BLL.ProjectManager.FollowUpGet("NextVisite", ProjectCode, "", PatientCode, "00", Profile.Culture);
                // Only an existing next visit is updated; its flag is "1" while the remaining
                // quantity is above zero and "0" otherwise.
                if (!string.IsNullOrEmpty(objFollowUp.ActionCode))
                {
                    objFollowUp.EchantillonFlagCode = "0";
                    if (objPatient.NextOfferedQuantity > 0)
                    { objFollowUp.EchantillonFlagCode = "1"; }
                    BLL.ProjectManager.FollowUpUpdate("Update", objFollowUp);
                }
                objQuotasPatient.OfferedQuantity = Convert.ToInt32(intOfferedQuantity);
                objQuotasPatient.ModifiedBy = Page.User.Identity.Name;
                objQuotasPatient.LastUpdate = System.DateTime.Now;
                // Runs the delete by patient code, then inserts every quota from the full session
                // list, which carries the edited quantity because objQuotasPatient belongs to that
                // list.
                BLL.ProjectManager.QuotasPatientDelete("PatientCode", objQuotasPatient);
                foreach (Objects.Projects.QuotasPatient quotasPatient in (List<Objects.Projects.QuotasPatient>)Session["CancelQuotasPatientList"])
                {
                    BLL.ProjectManager.QuotasPatientInsert("Insert", quotasPatient);
                }
                // Uses the doctor key from the responsibility found above.
                BLL.ProjectManager.BatchTreatment("02", objPatient.ProjectCode, objPatient.PatientCode, "", System.DateTime.Now, objPatientResponsibilitie.DoctorKey, Page.User.Identity.Name);
                string log = Resources.Projects.LblUpdateQuotas + " " + ProjectCode + "/" + PatientCode + " : " + intOldOfferedQuantity.ToString() + " " + Resources.Projects.LblBy + " " + intOfferedQuantity.ToString() + " " + objQuotasPatient.FormLabel;
            }
            // Reached after a successful save and when the patient is not found.
            GVQuotasPatients.RowClickEvent = AnthemExtensions.RowClickEvent.DoubleClick;
            // Reloads from the store, restores the filter boxes and refilters; FilterGridView
            // reselects the edited row by its form code and date.
            InitializeSessionList();
            PositionFilter();
            FilterGridView();
            // Reloads the page in the window that opened this one by assigning its own location
            // back to it.
            Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
        }
        /// <summary>
        /// Both the form code and the quota date must equal the values saved by InitializeSession.
        /// </summary>
        private bool PrdicateKey(Objects.Projects.QuotasPatient obj)
        {
            if (obj.FormCode == FormCode && obj.QuotasDate == FollowUpDate)
                return (true);
            else
                return (false);
        }
        public void SetNewIndexs()
        {
            // The position in the whole view is split into page and row; for example, index 23
            // with a page size of 10 gives row 3 on page 2. When no item matches, the stored
            // indexes stay as they were.
            int indexRow = CurrentViewList.FindIndex(PrdicateKey);
            if (indexRow != -1)
            {
                Session["CancelQuotasPatientCurrentIndex"] = indexRow % GVQuotasPatients.PageSize;
                Session["CancelQuotasPatientCurrentPageIndex"] = indexRow / GVQuotasPatients.PageSize;
            }
        }
        private void SortData()
        {
            // Sorts the view list in place using the column and direction stored in the session
            // filter by GVQuotasPatients_Sorting.
            CurrentViewList.Sort(new QuotasPatientCollection(((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).SortDirection, ((Objects.Projects.QuotasPatient)Session["CancelQuotasPatientFilter"]).SortColumn));
        }
    }
}
