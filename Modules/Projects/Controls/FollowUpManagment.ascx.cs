/*
 * Shows one project's follow-ups in a paged grid that can be filtered, sorted and exported, and
 * keeps almost all of its state in the ASP.NET session between callbacks. A load runs either on
 * the first request or when the web-part connection delivers a different project. It picks a
 * source, fetches the raw list into session, puts the saved filter text back into the boxes, then
 * filters, sorts, binds and selects a row. Paging, the selection and the item counter all index
 * into the filtered and sorted copy held in CurrentViewList. Selecting a row copies its data keys
 * into session-backed properties, which the menu, the call-center window and the export then read.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;
using System.Web.UI.WebControls;
using System.Web.UI;
using System.Web.UI.HtmlControls;

using System.Web.Configuration;
using System.Data.SqlClient;

using Objects.Projects;
using Objects.Users;
using BLL;
using Objects.Commun;
using Objects.Editions;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_FollowUpManagment : System.Web.UI.UserControl, Objects.Projects.IPartageVisibility
    {
        /// <summary>
        /// Casts the request's profile to the generated profile type. Culture and Theme are read
        /// from it for every business-layer lookup and for the exported rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Holds the filtered and sorted table that the grid binds to. A read never returns null: a
        /// missing entry is replaced by an empty table, which is stored before it is returned, so
        /// the first read in a new session gives a table with no columns and no rows.
        /// </summary>
        public DataTable CurrentViewList
        {
            set
            {
                Session["FollowUpsManagmentCurrentViewList"] = value;
            }
            get
            {
                if (Session["FollowUpsManagmentCurrentViewList"] == null)
                    Session["FollowUpsManagmentCurrentViewList"] = new DataTable();
                return (DataTable)Session["FollowUpsManagmentCurrentViewList"];
            }
        }

        /// <summary>
        /// This property and the string properties after it share one pattern. Each is a session
        /// entry read back as text, with an empty string standing in for a missing entry, so
        /// callers never get null. Because the value lives in the session under a fixed key, it
        /// outlives this control instance across postbacks and project changes.
        /// </summary>
        public string FollowupLabel
        {
            get
            {
                if (Session["C_FollowupLabel"] != null)
                    return Session["C_FollowupLabel"].ToString();
                else
                    return "";
            }
            set { Session["C_FollowupLabel"] = value; }
        }

        /// <summary>
        /// Filled from the selected row. Row_FormRequest sends it to the call-center window as
        /// DestinationKey.
        /// </summary>
        public string DestinationKey
        {
            get
            {
                if (Session["C_DestinationKey"] != null)
                    return Session["C_DestinationKey"].ToString();
                else
                    return "";
            }
            set { Session["C_DestinationKey"] = value; }
        }

        /// <summary>
        /// A missing entry reads as false. InitializeGlobalisation and ChkType_CheckedChanged set
        /// it from the user's UPDATE authorization. FillMenuFollowUpsManagment and the shared
        /// project-update check read it.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                if (Session["C_IsAuthorized"] != null)
                    return Convert.ToBoolean(Session["C_IsAuthorized"]);
                else
                    return false;
            }
            set { Session["C_IsAuthorized"] = value; }
        }

        /// <summary>
        /// InitializeSessionList declares a local variable with this same name, which hides the
        /// property inside that method. The list query there uses the local, not this value.
        /// </summary>
        public string FollowupTypeCode
        {
            get
            {
                if (Session["C_FollowupTypeCode"] != null)
                    return Session["C_FollowupTypeCode"].ToString();
                else
                    return "";
            }
            set { Session["C_FollowupTypeCode"] = value; }
        }

        /// <summary>
        /// Taken from the selected row. Row_FormRequest switches on it to decide whether the
        /// call-center window opens.
        /// </summary>
        public string AssociateTreatmentCode
        {
            get
            {
                if (Session["C_AssociateTreatmentCode"] != null)
                    return Session["C_AssociateTreatmentCode"].ToString();
                else
                    return "";
            }
            set { Session["C_AssociateTreatmentCode"] = value; }
        }

        /// <summary>
        /// The selected row's status. "00" is the only value that lets the menu be enabled and the
        /// Shift and Cancel windows open. InitializeSessionList hides this property with a local of
        /// the same name.
        /// </summary>
        public string FollowupStatusCode
        {
            get
            {
                if (Session["C_FollowupStatusCode"] != null)
                    return Session["C_FollowupStatusCode"].ToString();
                else
                    return "";
            }
            set { Session["C_FollowupStatusCode"] = value; }
        }

        /// <summary>
        /// Stored under a key used only by this control. Consommation compares the incoming project
        /// with it to decide whether to reload, and GetRowIndex matches rows against it.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["FupManagement_ProjectCode"] != null)
                    return Session["FupManagement_ProjectCode"].ToString();
                else
                    return "";
            }
            set { Session["FupManagement_ProjectCode"] = value; }
        }

        public string Mode
        {
            get
            {
                if (Session["C_Mode"] != null)
                    return Session["C_Mode"].ToString();
                else
                    return "";
            }
            set { Session["C_Mode"] = value; }
        }

        /// <summary>
        /// Together with FormCode and ProjectCode it identifies the selected row, so GetRowIndex
        /// can find that row again after a sort or a filter change.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["FupManagement_PatientCode"] != null)
                    return Session["FupManagement_PatientCode"].ToString();
                else
                    return "";
            }
            set { Session["FupManagement_PatientCode"] = value; }
        }

        /// <summary>
        /// Set at the end of FillDrpSource to the value of the source that ends up selected.
        /// </summary>
        public string InterveningKey
        {
            get
            {
                if (Session["C_InterveningKey"] != null)
                    return Session["C_InterveningKey"].ToString();
                else
                    return "";
            }
            set { Session["C_InterveningKey"] = value; }
        }

        public string InterveningRole
        {
            get
            {
                if (Session["C_InterveningRole"] != null)
                    return Session["C_InterveningRole"].ToString();
                else
                    return "";
            }
            set { Session["C_InterveningRole"] = value; }
        }

        public string SectorCode
        {
            get
            {
                if (Session["C_SectorCode"] != null)
                    return Session["C_SectorCode"].ToString();
                else
                    return "";
            }
            set { Session["C_SectorCode"] = value; }
        }

        public string StructCode
        {
            get
            {
                if (Session["C_StructCode"] != null)
                    return Session["C_StructCode"].ToString();
                else
                    return "";
            }
            set { Session["C_StructCode"] = value; }
        }

        /// <summary>
        /// Taken from the selected row. It is part of the row match in GetRowIndex and is sent to
        /// the call-center window.
        /// </summary>
        public string FormCode
        {
            get
            {
                if (Session["FupManagement_FormCode"] != null)
                    return Session["FupManagement_FormCode"].ToString();
                else
                    return "";
            }
            set { Session["FupManagement_FormCode"] = value; }
        }

        /// <summary>
        /// Taken from the selected row and used as the first part of FollowupCode. GetRowIndex does
        /// not match on it.
        /// </summary>
        public string ActionCode
        {
            get
            {
                if (Session["FupManagement_ActionCode"] != null)
                    return Session["FupManagement_ActionCode"].ToString();
                else
                    return "";
            }
            set { Session["FupManagement_ActionCode"] = value; }
        }

        /// <summary>
        /// The composite key built in InitializeSession. It is empty when no row is selected, and
        /// the Shift and Cancel windows receive it in their query string.
        /// </summary>
        public string FollowupCode
        {
            get
            {
                if (Session["C_FollowupCode"] != null)
                    return Session["C_FollowupCode"].ToString();
                else
                    return "";
            }
            set { Session["C_FollowupCode"] = value; }
        }

        /// <summary>
        /// Makes this control the provider side of the web-part connection named
        /// FournisseurConsommateur. The consumer receives the control itself, through the
        /// visibility interface the class implements.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public IPartageVisibility IPartageVisibility()
        {
            return this;
        }

        /// <summary>
        /// The consumer side of the same named connection. The provider passes an object that
        /// carries a project code.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageProjectCode c)
        {
            // Everything is reloaded only when the connected provider sends a different project.
            // Sending the same project again is ignored.
            if (ProjectCode != c.ProjectCode)
            {
                // These lines assume Session["Top"] and Session["IsOnlyOpened"] are already set. A
                // null would throw here.
                TxtFilterTop.Text = Session["Top"].ToString();
                // The opened-only box must be restored before the list is loaded, because
                // InitializeSessionList and PositionnerColumnGrid both read it.
                ChkStatus.Checked = (bool)Session["IsOnlyOpened"];
                // The project must be stored before FillDrpSource runs, because that method
                // queries the sources for ProjectCode.
                ProjectCode = c.ProjectCode;
                // The source has to be chosen before the list is loaded, because
                // InitializeSessionList passes the selected source to the query.
                FillDrpSource();

                // Recomputes the column headers and the user's UPDATE right for the current user.
                InitializeGlobalisation();

                // Load the raw list, put the saved filter text back into the boxes, then filter.
                // The filter step reads the boxes, so they must already hold the saved values.
                InitializeSessionList();
                PositionFilterGridViewFollowUpsManagment();
                FilterGridViewFollowUpsManagment();

                // Resets the widths and the column visibility to match the patient-access rule and
                // the opened-only box.
                ShowConfidentialInformation();
                // Built after the filter step, because InitializeSession has then refreshed
                // FollowupStatusCode for the newly selected row, and the menu reads it.
                FillMenuFollowUpsManagment();
                // The three -1 arguments and the two nulls are passed as they stand to the shared
                // project-update check.
                Commun.IsUpdatedProject(
                       IsAuthorized,
                       ProjectCode,
                       GVFollowUpsManagment,
                       -1,
                       -1,
                       -1,
                       PnlMenuFollowUpsManagment,
                       MnuFollowUpsManagment,
                       null,
                       null
                       );
            }
        }

        /// <summary>
        /// On a postback only the follow-up date box is prepared again. Everything else is rebuilt
        /// by the event handlers, from the values kept in session.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // The follow-up date box is prepared on every request, postbacks included.
            Commun.TextBoxFilterDate(TxtFilterDate);
            if (!IsPostBack)
            {
                // Session["Top"] and Session["IsOnlyOpened"] must exist before the first load. The
                // cast also needs the stored opened-only value to be a boolean.
                TxtFilterTop.Text = Session["Top"].ToString();
                ChkStatus.Checked = (bool)Session["IsOnlyOpened"];
                // The page size comes from parameter "03". It must be a positive integer, because
                // SetNewIndexs divides by it.
                GVFollowUpsManagment.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);

                // Update rights are settled here, before the menu is built further down, because
                // the menu reads IsAuthorized.
                InitializeGlobalisation();
                // Hover behaviour is attached only on the first load.
                AddSabierToControls();
                FillDrpSource();
                // From here the steps run in the same order as in Consommation: load the raw list,
                // put back the filter text, filter and bind, then adjust the columns and the menu.
                InitializeSessionList();
                PositionFilterGridViewFollowUpsManagment();
                FilterGridViewFollowUpsManagment();
                ShowConfidentialInformation();
                FillMenuFollowUpsManagment();
                Commun.IsUpdatedProject(
                       IsAuthorized,
                       ProjectCode,
                       GVFollowUpsManagment,
                       -1,
                       -1,
                       -1,
                       PnlMenuFollowUpsManagment,
                       MnuFollowUpsManagment,
                       null,
                       null
                       );
                // The date filter for modified dates is set up only on the first load.
                Commun.TextBoxFilterDate(TxtFilterModifiedDate);
            }
        }

        /// <summary>
        /// Applies the shared hover helper to each image button in the toolbar, the filter row and
        /// the pager.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnFilterTop);
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter5);
            Commun.AddSurvol(ImgBtnFilter6);
            Commun.AddSurvol(ImgBtnFilter7);
            Commun.AddSurvol(ImgBtnFilter8);
            Commun.AddSurvol(ImgBtnFilter9);
            Commun.AddSurvol(ImgBtnFilter10);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Sets the localized tool tips and column headers, then works out the update right. Column
        /// indexes are fixed by position. Columns 3 to 12 are the data columns. Columns 0 to 2
        /// start hidden: column 2 is shown here for update rights, and columns 0 and 1 are shown
        /// only by the type checkbox.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter8.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter9.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter10.ToolTip = Resources.Commun.LblFilter;

            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;

            ImgBtnFilterTop.ToolTip = Resources.Commun.LblFilter;
            ChkStatus.Text = Resources.Projects.LblOnlyOpened;
            // Headers are looked up by position. LstFilter reuses these header texts as filter
            // captions, so the column order in the markup has to stay in step with these indexes.
            GVFollowUpsManagment.Columns[3].HeaderText = Resources.Projects.LblFollowupDate;
            GVFollowUpsManagment.Columns[4].HeaderText = Resources.Projects.LblPatientCode;
            GVFollowUpsManagment.Columns[5].HeaderText = Resources.Projects.LblPatientInfo;
            GVFollowUpsManagment.Columns[6].HeaderText = Resources.Projects.LblFollowupLabel;
            GVFollowUpsManagment.Columns[7].HeaderText = Resources.Projects.LblStatus;
            GVFollowUpsManagment.Columns[8].HeaderText = Resources.Projects.LblRoleDestinationLabel;
            GVFollowUpsManagment.Columns[9].HeaderText = Resources.Projects.LblExecutedAt;
            GVFollowUpsManagment.Columns[10].HeaderText = Resources.Projects.LblExecution;
            GVFollowUpsManagment.Columns[11].HeaderText = Resources.Projects.LblUserInitial;
            GVFollowUpsManagment.Columns[12].HeaderText = Resources.Projects.LblSourceRole;
            // Hiding columns 0 to 2 here undoes any earlier visibility. Only
            // ChkType_CheckedChanged shows columns 0 and 1 again.
            GVFollowUpsManagment.Columns[0].Visible = false;
            GVFollowUpsManagment.Columns[1].Visible = false;
            GVFollowUpsManagment.Columns[2].Visible = false;

            // Update rights are recomputed from the user's treatment authorizations every time
            // this runs. Only the "UPDATE" code unlocks them and shows column 2.
            IsAuthorized = false;
            List<TreatmentAuthorization> lstTreatmentAuthorization = new List<TreatmentAuthorization>();
            // The authorizations are fetched on each call for the signed-in user name and the
            // follow-up treatment, in the profile's culture.
            lstTreatmentAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.FOLLOWUPTREAT, Profile.Culture);
            // The loop keeps going after a match. Further UPDATE entries only repeat the same two
            // assignments.
            foreach (TreatmentAuthorization objTreatmentAuthorization in lstTreatmentAuthorization)
            {
                if (objTreatmentAuthorization.AuthorizationCode == "UPDATE")
                {
                    IsAuthorized = true;
                    GVFollowUpsManagment.Columns[2].Visible = true;
                }
            }
            // The grid is rebound so the new headers and column visibility take effect.
            GVFollowUpsManagment.DataBind();
        }

        /// <summary>
        /// Puts the widths back to the base value, applies the patient-information rule from the
        /// user's access code, and then lets PositionnerColumnGrid apply the opened-only reduction.
        /// </summary>
        private void ShowConfidentialInformation()
        {
            // The base width is 1890 px. Hiding patient information takes off 250 px, and the
            // opened-only view takes off another 157 px, so opened-only without patient access
            // gives 1483 px.
            GVFollowUpsManagment.Width = Unit.Pixel(1890);
            PnllFilter.Width = Unit.Pixel(1890);

            Objects.Users.User objUser = new Objects.Users.User();
            // The user record is fetched again on every call. Its AccesCode alone decides column 5
            // and whether the patient filter box and its button are shown.
            objUser = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            // Access code "1" controls whether the patient information column and its filter are
            // shown.
            if (objUser.AccesCode == "1")
            {
                GVFollowUpsManagment.Columns[5].Visible = true;
                FilterTextpatient.Visible = true;
                ImgBtnFilter10.Visible = true;
            }
            else
            {
                GVFollowUpsManagment.Columns[5].Visible = false;
                FilterTextpatient.Visible = false;
                ImgBtnFilter10.Visible = false;
                // Subtracts from the width set just above, so the grid is 1640 px at this point,
                // before the opened-only step.
                GVFollowUpsManagment.Width = Unit.Pixel(Convert.ToInt32(GVFollowUpsManagment.Width.Value) - 250);
                // The filter panel is given the same reduced width as the grid.
                PnllFilter.Width = GVFollowUpsManagment.Width;
            }
            // This must run after the width has been reset above, because it subtracts from the
            // current width.
            PositionnerColumnGrid();
        }

        /// <summary>
        /// Runs once for each row on every bind, header and footer included. The shared helpers add
        /// the tool tip, the row attributes and the image arguments. The data-only step below skips
        /// the header and the footer.
        /// </summary>
        protected void GVFollowUpsManagment_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.AddToolTipToRow(e, 2, 0, Resources.Projects.LblFollowUp, "");
            Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            Commun.AddImagesArguments(e);

            if (e.Row.RowType != DataControlRowType.Header && e.Row.RowType != DataControlRowType.Footer)
            {
                Anthem.Label lblUpdateLabel = (Anthem.Label)e.Row.FindControl("LblUpdateLabel");
                // DataItem is a DataRowView because BindData binds the grid to a DataTable.
                DataRowView rowView = (DataRowView)e.Row.DataItem;
                // Status "00" is the planned state, and planned follow-ups show no update label.
                if (rowView["FollowupStatusCode"].ToString() == "00")
                {
                    // Rows with status "00" have their modified date blanked in the session table
                    // as well as in the label. The row's position on the page is turned into its
                    // position in the whole table by adding the page offset.
                    CurrentViewList.Rows[Commun.GetIndex(GVFollowUpsManagment, e.Row.RowIndex)]["ModifiedDateLabel"] = "";
                    lblUpdateLabel.Text = "";
                }
                // The label is marked for refresh on callback for every data row, whether it was
                // blanked or not.
                lblUpdateLabel.UpdateAfterCallBack = true;
            }
        }

        /// <summary>
        /// Selecting a row in the grid loads that row's keys and rebuilds the menu, whose enabled
        /// state depends on the new row's status.
        /// </summary>
        protected void GVFollowUpsManagment_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
            FillMenuFollowUpsManagment();
        }

        /// <summary>
        /// Session["FollowUpsManagmentFilter"] must already hold a FollowUp object before any sort,
        /// or the cast fails.
        /// </summary>
        protected void GVFollowUpsManagment_Sorting(object sender, GridViewSortEventArgs e)
        {
            // Each sort click flips the direction, whichever column is clicked. Choosing a new
            // column can therefore start in descending order.
            if (((FollowUp)Session["FollowUpsManagmentFilter"]).SortDirection == "asc")
            {
                ((FollowUp)Session["FollowUpsManagmentFilter"]).SortDirection = "desc";
            }
            else
            {
                ((FollowUp)Session["FollowUpsManagmentFilter"]).SortDirection = "asc";
            }
            ((FollowUp)Session["FollowUpsManagmentFilter"]).SortColumn = e.SortExpression;

            // The data is sorted, then rebound, then the index is recomputed. SetNewIndexs then
            // finds where the current item has moved to, so the selection follows it across pages.
            SortData();
            BindData();
            SetNewIndexs();
            // The row index comes from SetNewIndexs when the item was found. Otherwise it is the
            // value that was stored earlier.
            InitializeSession((int)Session["FollowUpsManagmentCurrentIndex"]);
        }

        /// <summary>
        /// Only selects the clicked row. The row travels in the button's CommandArgument, which
        /// must parse as an integer.
        /// </summary>
        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            ImageButton sdr = ((ImageButton)sender);
            // Only clicks in the top-left 15×15 pixels of the image count as a row action.
            if (e.X < 15 && e.Y < 15 && sdr != null)
            {
                InitializeSession(Convert.ToInt32(sdr.CommandArgument));
            }
        }

        /// <summary>
        /// Like Row_Editing, this handler only selects the clicked row.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            ImageButton sdr = ((ImageButton)sender);
            if (e.X < 15 && e.Y < 15 && sdr != null)
            {
                InitializeSession(Convert.ToInt32(sdr.CommandArgument));
            }
        }

        /// <summary>
        /// Selects the row before anything else, so the properties read below hold that row's
        /// values when the window URL is built.
        /// </summary>
        protected void Row_FormRequest(object sender, ImageClickEventArgs e)
        {
            ImageButton sdr = ((ImageButton)sender);
            if (e.X < 15 && e.Y < 15 && sdr != null)
            {
                // InitializeSession treats CommandArgument as a row on the current page.
                InitializeSession(Convert.ToInt32(sdr.CommandArgument));
                // Only associated treatment "00" opens the call-center form. Treatment "01" does
                // nothing.
                switch (AssociateTreatmentCode)
                {
                    case "00":
                        // Both session flags are set to true before the window script is queued.
                        Session["IsFirstLoad"] = true;
                        Session["IsFormLoaded"] = true;

                        // Every value in the query string is URL-encoded, while SitePath is
                        // inserted as it stands.
                        Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/CallCenterView.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "&FormCode=" + HttpUtility.UrlEncode(FormCode) + "&ActionCode=" + HttpUtility.UrlEncode(ActionCode) + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode) + "&SourceKey=" + HttpUtility.UrlEncode(DrpSourceKey.SelectedValue) + "&DestinationKey=" + HttpUtility.UrlEncode(DestinationKey) + "\",'CallCenterView','left=0,top=0,width=1013,height=700,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                        break;
                    case "01":
                        break;
                }
            }
        }

        #region GVFollowUpsManagment
        /// <summary>
        /// The central selection routine. It reconciles the page index with the session, binds,
        /// clamps the row index, binds again, then copies the selected row's data keys into the
        /// session-backed properties and refreshes the labels. The value passed in is a row on the
        /// current page, not a position in the whole list.
        /// </summary>
        private void InitializeSession(int value)
        {
            // The stored page index is kept only while it is still within PageCount. Otherwise the
            // grid's current page is written back to the session, so the two stay in step after
            // the list shrinks.
            if ((int)Session["FollowUpsManagmentCurrentPageIndex"] < GVFollowUpsManagment.PageCount)
            {
                GVFollowUpsManagment.PageIndex = (int)Session["FollowUpsManagmentCurrentPageIndex"];
            }
            else
            {
                Session["FollowUpsManagmentCurrentPageIndex"] = GVFollowUpsManagment.PageIndex;
            }
            // This first bind sets Rows.Count for the chosen page, and the clamp below depends on
            // it.
            BindData();
            // An index past the last row on the page falls back to the first row. This covers a
            // page that has shrunk after filtering or paging.
            if (value >= GVFollowUpsManagment.Rows.Count)
                value = 0;
            // Example: with 20 rows per page and 5 rows on the last page, asking for row 12 there
            // selects row 0.
            GVFollowUpsManagment.SelectedIndex = value;
            Session["FollowUpsManagmentCurrentIndex"] = value;

            // Binding must come after SelectedIndex and PageIndex are set, or SelectedDataKey
            // would still point at the previous row.
            BindData();

            // SelectedDataKey is null when the selected index has no data key, as on an empty
            // grid. In that case every key property is cleared.
            if (GVFollowUpsManagment.SelectedDataKey != null)
            {
                // Each of these names must be among the grid's DataKeyNames for the lookups to
                // succeed.
                ActionCode = GVFollowUpsManagment.SelectedDataKey["ActionCode"].ToString();
                PatientCode = GVFollowUpsManagment.SelectedDataKey["PatientCode"].ToString();
                FormCode = GVFollowUpsManagment.SelectedDataKey["FormCode"].ToString();
                AssociateTreatmentCode = GVFollowUpsManagment.SelectedDataKey["AssociateTreatmentCode"].ToString();
                FollowupStatusCode = GVFollowUpsManagment.SelectedDataKey["FollowupStatusCode"].ToString();
                // The follow-up code is built as action code, then patient code, then the fixed
                // "00", joined by "|". The shift and cancel windows receive it in this form.
                FollowupCode = GVFollowUpsManagment.SelectedDataKey["ActionCode"].ToString() + "|" + GVFollowUpsManagment.SelectedDataKey["PatientCode"].ToString() + "|" + "00";
                DestinationKey = GVFollowUpsManagment.SelectedDataKey["DestinationKey"].ToString();
                FollowupLabel = GVFollowUpsManagment.SelectedDataKey["FollowupLabel"].ToString();
            }
            else
            {
                ActionCode = "";
                PatientCode = "";
                // FollowupTypeCode is cleared here but never set in the selected branch above. It
                // keeps whatever value it had when a row is selected.
                FollowupTypeCode = "";
                FormCode = "";
                AssociateTreatmentCode = "";
                FollowupStatusCode = "";
                FollowupCode = "";
                DestinationKey = "";
                FollowupLabel = "";
            }
            // Updates the item counter and the page label for the new selection.
            FillLblCurrentItem();
        }

        /// <summary>
        /// Fetches the raw list for the current project and the selected source from the business
        /// layer and caches it in session. It does not bind. The Top box, the opened-only box and
        /// the type box shape the query.
        /// </summary>
        private void InitializeSessionList()
        {
            // An unparsable or negative Top value becomes 0. That 0 is passed straight to
            // FollowUpList.
            float top = 0;
            if (Commun.IsFloat(TxtFilterTop.Text))
            {
                // Example: "-3" passes the float check but is raised to 0 below.
                top = Convert.ToSingle(TxtFilterTop.Text);
                if (top < 0)
                    top = 0;
            }
            // "%" matches every status and type. The checkboxes narrow the list to status "00"
            // (planned only) and type "01".
            string FollowupStatusCode = "%";
            string FollowupTypeCode = "%";
            if (ChkStatus.Checked)
                FollowupStatusCode = "00";
            if (ChkType.Checked)
                FollowupTypeCode = "01";
            // The raw list is cached in session, and every later filter reads from this cache.
            Session["FollowUpsManagmentList"] = BLL.ProjectManager.FollowUpList(
                                                                                             "ProjectCode"
                                                                                            , top
                                                                                            , ProjectCode
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , DrpSourceKey.SelectedValue
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , System.DateTime.Now
                                                                                            , System.DateTime.Now
                                                                                            , System.DateTime.Now
                                                                                            , FollowupTypeCode
                                                                                            , ""
                                                                                            , ""
                                                                                            , FollowupStatusCode
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , ""
                                                                                            , 0
                                                                                            , ""
                                                                                            , ""
                                                                                            , Profile.Culture
                                                                                            );
        }

        /// <summary>
        /// Rebuilds the menu from scratch on each call: one drop-down item holding Shift and Cancel
        /// entries. Only the parent item's Enabled flag is changed. The sub-items are left exactly
        /// as they were added.
        /// </summary>
        private void FillMenuFollowUpsManagment()
        {
            MnuFollowUpsManagment.Items.Clear();
            Commun.SetStyleMnuCmd(MnuFollowUpsManagment);

            //cascade
            MnuFollowUpsManagment.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            // The command names "Shift" and "Cancel" are the values
            // MnuFollowUpsManagment_MenuItemClick switches on.
            MnuFollowUpsManagment.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.Mnushift, "Shift"));
            MnuFollowUpsManagment.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.MnuCancel, "Cancel"));
            // The menu can be used only on a project that can still be updated, for a planned
            // ("00") follow-up, by an authorized user. In every other case it is disabled.
            if (Commun.IsUpdatedProject(ProjectCode))
            {
                // statut planifie
                if (FollowupStatusCode == "00")
                {   //Autorisation edition
                    // IsAuthorized is read from session, so it reflects the most recent run of
                    // InitializeGlobalisation or of the type checkbox handler.
                    if (IsAuthorized)
                    {
                        MnuFollowUpsManagment.Items[0].Enabled = true;
                    }
                    else
                    {
                        MnuFollowUpsManagment.Items[0].Enabled = false;
                    }
                }
                else
                {
                    MnuFollowUpsManagment.Items[0].Enabled = false;
                }
            }
            else
                MnuFollowUpsManagment.Items[0].Enabled = false;
            //Panel de toolbar
            PnlMenuFollowUpsManagment.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Opens pop-up windows for the clicked command. Each URL carries the project code, and
        /// Shift and Cancel also carry the composite FollowupCode.
        /// </summary>
        protected void MnuFollowUpsManagment_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "New":
                    // Unlike the form request, which queues its script for the callback, these
                    // cases write the script straight into the response.
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/FollowUpNew.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "\",'FollowUpsManagmentNew','left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case "Shift":
                    // Shift and Cancel check the selection and the planned status again, because
                    // the menu state may be older than the current selection.
                    if (GVFollowUpsManagment.SelectedDataKey != null && FollowupStatusCode == "00")
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/FollowUpShift.aspx?FollowupCode=" + HttpUtility.UrlEncode(FollowupCode) + "&ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "\",'FollowUpsManagmentShift','left=320,top=200,width=328,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    }
                    break;
                case "Cancel":
                    if (GVFollowUpsManagment.SelectedDataKey != null && FollowupStatusCode == "00")
                    {
                        // Cancel also sends PatientCode, which Shift does not.
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/FollowUpCancellaton.aspx?FollowupCode=" + HttpUtility.UrlEncode(FollowupCode) + "&ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode) + "\",'FollowUpCancellaton','left=320,top=200,width=328,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    }
                    break;
            }
        }

        /// <summary>
        /// Shows or hides the modified-date column (9) with its filter box and button according to
        /// the opened-only box, and retitles column 10. In opened-only mode it also narrows the
        /// grid and the panel by 157 px. Because it subtracts from the current width, each call
        /// must follow a reset of the widths, as ShowConfidentialInformation provides.
        /// </summary>
        public void PositionnerColumnGrid()
        {
            if (!ChkStatus.Checked)
            {
                GVFollowUpsManagment.Columns[9].Visible = true;
                GVFollowUpsManagment.Columns[10].Visible = true;
                GVFollowUpsManagment.Columns[11].Visible = true;

                TxtFilterModifiedDate.Visible = true;
                ImgBtnFilter7.Visible = true;

                TxtFilterlSourceInformation.Visible = true;
                ImgBtnFilter8.Visible = true;

                TxtFilterInitialSourceInformation.Visible = true;
                ImgBtnFilter9.Visible = true;

                // Column 10 gets the execution title in the full view and the will-be-executed-by
                // title in the opened-only view.
                GVFollowUpsManagment.Columns[10].HeaderText = Resources.Projects.LblExecution;
            }
            else
            {
                // The opened-only view hides the executed-at column and its filter, so it takes
                // 157 px off both the grid and the filter panel.
                GVFollowUpsManagment.Width = Unit.Pixel(Convert.ToInt32(GVFollowUpsManagment.Width.Value) - 157);
                // Example: starting from the full 1890 px, the grid and the panel become 1733 px.
                PnllFilter.Width = Unit.Pixel(Convert.ToInt32(PnllFilter.Width.Value) - 157);

                GVFollowUpsManagment.Columns[9].Visible = false;
                GVFollowUpsManagment.Columns[10].Visible = true;
                GVFollowUpsManagment.Columns[11].Visible = true;

                TxtFilterModifiedDate.Visible = false;
                ImgBtnFilter7.Visible = false;

                TxtFilterlSourceInformation.Visible = true;
                ImgBtnFilter8.Visible = true;

                TxtFilterInitialSourceInformation.Visible = true;
                ImgBtnFilter9.Visible = true;

                GVFollowUpsManagment.Columns[10].HeaderText = Resources.Projects.LblWillBeExecutedBy;
            }
            // Each control whose visibility may have changed is marked for refresh on callback.
            PnllFilter.UpdateAfterCallBack = true;
            TxtFilterModifiedDate.UpdateAfterCallBack = true;
            ImgBtnFilter7.UpdateAfterCallBack = true;
            TxtFilterlSourceInformation.UpdateAfterCallBack = true;
            ImgBtnFilter8.UpdateAfterCallBack = true;
            TxtFilterInitialSourceInformation.UpdateAfterCallBack = true;
            ImgBtnFilter9.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Binds the current view, finds the selected item in it, and selects it again.
        /// </summary>
        public void FillGridViewFollowUpsManagment()
        {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["FollowUpsManagmentCurrentIndex"]);

            // InitializeSession has already called FillLblCurrentItem, so this call writes the
            // same labels a second time.
            FillLblCurrentItem();
        }

        /// <summary>
        /// Binds the grid to the session view and marks it for callback refresh. It neither filters
        /// nor sorts.
        /// </summary>
        public void BindData()
        {
            GVFollowUpsManagment.DataSource = CurrentViewList;
            GVFollowUpsManagment.DataBind();
            GVFollowUpsManagment.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// When a filter has been applied before (Flag is set), copies the saved filter text from
        /// the session filter object back into the boxes. Otherwise it empties every box. It runs
        /// before FilterGridViewFollowUpsManagment, which reads those boxes.
        /// </summary>
        private void PositionFilterGridViewFollowUpsManagment()
        {
            // Session["FollowUpsManagmentFilter"] must already hold a FollowUp object.
            if (((FollowUp)Session["FollowUpsManagmentFilter"]).Flag)
            {
                TxtFilterDate.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).TmpFollowupDateLabel;
                TxtFilterPatienCode.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).PatientCode;
                FilterTextLabel.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).FollowupLabel;
                FilterTextDestination.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).DestinationInformation;
                FilterTextpatient.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).PatientInformation;
                FilterTextSourceRole.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).SourceRole;
                FilterTextStatus.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).FollowupStatus;
                TxtFilterlSourceInformation.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).SourceInformation;
                TxtFilterInitialSourceInformation.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).InitialSourceInformation;
                TxtFilterModifiedDate.Text = ((FollowUp)Session["FollowUpsManagmentFilter"]).TmpModifiedDateLabel;
            }
            else
            {
                TxtFilterDate.Text = "";
                TxtFilterPatienCode.Text = "";
                FilterTextLabel.Text = "";
                FilterTextDestination.Text = "";
                FilterTextpatient.Text = "";
                FilterTextSourceRole.Text = "";
                FilterTextStatus.Text = "";
                TxtFilterlSourceInformation.Text = "";
                TxtFilterModifiedDate.Text = "";
                TxtFilterInitialSourceInformation.Text = "";
            }
        }

        private void FilterGridViewFollowUpsManagment()
        {
            // The filter runs on the full list loaded by InitializeSessionList, so filters are not
            // stacked on earlier results. Starting from "1=1" lets each helper append its clause
            // with AND.
            DataView dv = new DataView((DataTable)Session["FollowUpsManagmentList"]);
            string filter = "1=1";
            // Each helper receives the filter built so far and returns it, possibly extended by
            // its own clause. Date boxes go through a separate helper.
            filter = Commun.IsEqualsDate(TxtFilterDate, "FollowupDateLabel", filter);
            filter = Commun.IsEquals(FilterTextLabel, "FollowupLabel", filter);
            filter = Commun.IsEquals(TxtFilterPatienCode, "PatientCode", filter);
            filter = Commun.IsEquals(FilterTextDestination, "DestinationInformation", filter);
            filter = Commun.IsEquals(FilterTextpatient, "PatientInformation", filter);
            filter = Commun.IsEquals(FilterTextSourceRole, "SourceRole", filter);
            filter = Commun.IsEquals(FilterTextStatus, "FollowupStatus", filter);
            filter = Commun.IsEquals(TxtFilterlSourceInformation, "SourceInformation", filter);
            filter = Commun.IsEqualsDate(TxtFilterModifiedDate, "ModifiedDateLabel", filter);
            filter = Commun.IsEquals(TxtFilterInitialSourceInformation, "InitialSourceInformation", filter);

            ((FollowUp)Session["FollowUpsManagmentFilter"]).Flag = true;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).TmpFollowupDateLabel = TxtFilterDate.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).FollowupLabel = FilterTextLabel.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).PatientCode = TxtFilterPatienCode.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).DestinationInformation = FilterTextDestination.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).PatientInformation = FilterTextpatient.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).SourceRole = FilterTextSourceRole.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).FollowupStatus = FilterTextStatus.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).SourceInformation = TxtFilterlSourceInformation.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).TmpModifiedDateLabel = TxtFilterModifiedDate.Text;
            ((FollowUp)Session["FollowUpsManagmentFilter"]).InitialSourceInformation = TxtFilterInitialSourceInformation.Text;

            // The row filter is applied to a view of the full cached list, which yields the new
            // subset.
            dv.RowFilter = filter;
            // The filter is applied first and the sort second, so the current sort order survives
            // a change of filter.
            CurrentViewList = dv.ToTable();
            SortData();
            // Binding and reselection come last, so the selected item is found again among the
            // newly filtered rows if it is still there.
            FillGridViewFollowUpsManagment();
        }
        #endregion

        #region Print / Export PDF
        /// <summary>
        /// Builds report rows from the current view and filter captions from the boxes. It passes
        /// them, with the title, report path and file name, to the shared edition setup, and then
        /// opens the export options window.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Reads CurrentViewList, so the export follows the current filter and sort order.
            List<EditionData> lstEdition = ListEdition(CurrentViewList);
            List<EditionFilter> lstFilter = LstFilter();

            // All arguments are evaluated before this call, so the temporary-file clearing inside
            // GetFileName happens while the call is being prepared.
            Edition.InitDataExport(
                                   GetTitle(),
                                   lstEdition,
                                   lstFilter,
                                   GetPath(),
                                   GetFilterLabel(),
                                   GetFilterLabelForPDF(),
                                   GetFileName()
                                  );

            // The grid control itself is stored in session for the export page to use.
            Session["GridView"] = GVFollowUpsManagment;

            // The export window opens only when there are rows. An empty list shows a message
            // instead.
            if (lstEdition.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Returns the user name, followed by an underscore and the title's tail when the page has
        /// a title. Example: user "u1" with the title "Projects : List" gives "u1_List".
        /// </summary>
        private string GetFileName()
        {
            // Temporary files for this user are cleared before the export name is built.
            Commun.ClearTemp(Page.User.Identity.Name);
            string fileName = Page.User.Identity.Name;
            if (Page.Title.Length > 0)
            {
                // This keeps the text after the last ":" and skips the character right after it. A
                // title without ":" loses its first character instead.
                fileName = fileName + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
            }
            return fileName;
        }

        /// <summary>
        /// Picks the full-list report file or the opened-only one, to match the field layout that
        /// ListEdition produces for the same checkbox state.
        /// </summary>
        private string GetPath()
        {
            string reportpath = "";
            if (!ChkStatus.Checked)
            {
                reportpath = HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/AllFollowUpsManagmentList.rpt");
            }
            else
            {
                reportpath = HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/OpenedFollowUpsManagmentList.rpt");
            }
            return reportpath;
        }

        /// <summary>
        /// Builds "project : label for source", with the checkbox text inserted in opened-only
        /// mode. The label is read from the reference table under the follow-up treatment code
        /// followed by "01".
        /// </summary>
        private string GetTitle()
        {
            string key = Commun.FOLLOWUPTREAT + "01";
            string title = "";
            // SelectedItem is null when the source list is empty, so this relies on FillDrpSource
            // having added at least one item.
            title = ProjectCode + " : " + CommunManager.ReferencesGetLabel("KeyCode", key, "SIMEDITION", Profile.Culture) + " " + Resources.Projects.LblFor + " " + DrpSourceKey.SelectedItem.Text;
            if (ChkStatus.Checked)
                title = ProjectCode + " : " + CommunManager.ReferencesGetLabel("KeyCode", key, "SIMEDITION", Profile.Culture) + " " + ChkStatus.Text + " " + Resources.Projects.LblFor + " " + DrpSourceKey.SelectedItem.Text;
            return title;
        }

        /// <summary>
        /// Pairs column headers with their filter box text, in column order. Column 5 (patient
        /// information) is never included, and column 9 is left out in opened-only mode.
        /// </summary>
        private List<EditionFilter> LstFilter()
        {
            Project objProject = new Project();
            objProject = ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

            List<EditionFilter> lstFilter = new List<EditionFilter>();
            if (!ChkStatus.Checked)
            {
                // Only the follow-up date is marked as a date. The modified date is passed as
                // plain text.
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[3].HeaderText, TxtFilterDate.Text, ExportDataType.Date));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[4].HeaderText, TxtFilterPatienCode.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[6].HeaderText, FilterTextLabel.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[7].HeaderText, FilterTextStatus.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[8].HeaderText, FilterTextDestination.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[9].HeaderText, TxtFilterModifiedDate.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[10].HeaderText, TxtFilterlSourceInformation.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[11].HeaderText, TxtFilterInitialSourceInformation.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[12].HeaderText, FilterTextSourceRole.Text));
            }
            else
            {
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[3].HeaderText, TxtFilterDate.Text, ExportDataType.Date));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[4].HeaderText, TxtFilterPatienCode.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[6].HeaderText, FilterTextLabel.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[7].HeaderText, FilterTextStatus.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[8].HeaderText, FilterTextDestination.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[10].HeaderText, TxtFilterlSourceInformation.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[11].HeaderText, TxtFilterInitialSourceInformation.Text));
                lstFilter.Add(new EditionFilter(GVFollowUpsManagment.Columns[12].HeaderText, FilterTextSourceRole.Text));
            }
            return lstFilter;
        }

        /// <summary>
        /// Maps each row of the given table to one EditionData. The field layout depends on the
        /// opened-only box, and DataField10 carries the theme in both layouts.
        /// </summary>
        public List<EditionData> ListEdition(DataTable lstData)
        {
            List<EditionData> lstEdition = new List<EditionData>();

            EditionData edition;
            foreach (DataRow row in lstData.Rows)
            {
                edition = new EditionData();
                // The two report files expect different field layouts. In opened-only mode there
                // is no modified date and the later fields move up one place.
                if (!ChkStatus.Checked)
                {
                    edition.DataField1 = row["FollowupDateLabel"].ToString();
                    edition.DataField2 = row["PatientCode"].ToString();
                    edition.DataField3 = row["FollowupLabel"].ToString();
                    edition.DataField4 = row["FollowupStatus"].ToString();
                    edition.DataField5 = row["DestinationInformation"].ToString();
                    // ModifiedDate must parse as a date even for planned rows, whose value is
                    // blanked straight after.
                    edition.DataField6 = Convert.ToDateTime(row["ModifiedDate"].ToString()).ToShortDateString();
                    if (row["FollowupStatusCode"].ToString() == "00")
                        edition.DataField6 = "";
                    edition.DataField7 = row["SourceInformation"].ToString();
                    edition.DataField8 = row["InitialSourceInformation"].ToString();
                    edition.DataField9 = row["SourceRole"].ToString();
                    edition.DataField10 = Profile.Theme;
                    lstEdition.Add(edition);
                }
                else
                {
                    edition.DataField1 = row["FollowupDateLabel"].ToString();
                    edition.DataField2 = row["PatientCode"].ToString();
                    edition.DataField3 = row["FollowupLabel"].ToString();
                    edition.DataField4 = row["FollowupStatus"].ToString();
                    edition.DataField5 = row["DestinationInformation"].ToString();
                    edition.DataField6 = row["SourceInformation"].ToString();
                    edition.DataField7 = row["InitialSourceInformation"].ToString();
                    edition.DataField8 = row["SourceRole"].ToString();
                    // DataField9 is left unset in this layout.
                    edition.DataField10 = Profile.Theme;
                    lstEdition.Add(edition);
                }
            }
            return lstEdition;
        }

        /// <summary>
        /// Both filter labels are passed to the export setup as empty strings.
        /// </summary>
        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }
        #endregion

        /// <summary>
        /// Reapplies every filter box to the cached list, without fetching it again.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridViewFollowUpsManagment();
        }

        /// <summary>
        /// Changing Top needs a fresh fetch, because the row limit is applied by the query, not by
        /// the view filter.
        /// </summary>
        protected void ImgBtnFilterTop_Click(object sender, ImageClickEventArgs e)
        {
            // The Top value is saved as typed. It is checked only when the list is loaded.
            Session["Top"] = TxtFilterTop.Text;
            InitializeSessionList();
            PositionFilterGridViewFollowUpsManagment();
            FilterGridViewFollowUpsManagment();
        }

        protected void ChkType_CheckedChanged(object sender, EventArgs e)
        {
            // The type columns are shown again only when the type filter is on and the user has
            // "UPDATE" rights. This can also set IsAuthorized to true.
            GVFollowUpsManagment.Columns[0].Visible = false;
            GVFollowUpsManagment.Columns[1].Visible = false;
            // Unchecking only hides columns 0 and 1. IsAuthorized is left as it was.
            if (ChkType.Checked == true)
            {
                List<TreatmentAuthorization> lstTreatmentAuthorization = new List<TreatmentAuthorization>();
                lstTreatmentAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.FOLLOWUPTREAT, Profile.Culture);
                foreach (TreatmentAuthorization objTreatmentAuthorization in lstTreatmentAuthorization)
                {
                    if (objTreatmentAuthorization.AuthorizationCode == "UPDATE")
                    {
                        GVFollowUpsManagment.Columns[0].Visible = true;
                        GVFollowUpsManagment.Columns[1].Visible = true;
                        IsAuthorized = true;
                    }
                }
            }
            // The type is part of the query, so the list is fetched again before filtering.
            InitializeSessionList();
            PositionFilterGridViewFollowUpsManagment();
            FilterGridViewFollowUpsManagment();
        }

        protected void ChkStatus_CheckedChanged(object sender, EventArgs e)
        {
            // The opened-only choice is saved so it survives a project change and the next page
            // load.
            Session["IsOnlyOpened"] = ChkStatus.Checked;

            // The status is part of the query in InitializeSessionList, so the list is fetched
            // again.
            InitializeSessionList();
            PositionFilterGridViewFollowUpsManagment();
            FilterGridViewFollowUpsManagment();

            // The menu is rebuilt because the selected row, and with it the status, may have
            // changed.
            FillMenuFollowUpsManagment();
            // This runs after the reload because it resets the widths that PositionnerColumnGrid
            // then reduces.
            ShowConfidentialInformation();
        }

        /// <summary>
        /// Fills the source list. User flag "0" runs the "SourceKey" query and flag "1" the
        /// "AllSourceKey" query; any other flag leaves the items as they were. The list is then
        /// sorted, given the user's own key if it is empty, and a selection is restored.
        /// </summary>
        private void FillDrpSource()
        {
            // The user's FollowUpFlagCode decides which source query runs.
            Objects.Users.User objUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            if (objUser.FollowUpFlagCode == "0")
            {
                DataSet allTables = new DataSet();
                allTables
                                  = BLL.ProjectManager.FollowUpList(
                                                                    "SourceKey"
                                                                    , 0
                                                                    , ProjectCode
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , System.DateTime.Now
                                                                    , System.DateTime.Now
                                                                    , System.DateTime.Now
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , ""
                                                                    , 0
                                                                    , ""
                                                                    , ""
                                                                    );

                // When there are no result tables, the method returns early and skips sorting, the
                // fallback item and the selection below.
                if (allTables.Tables.Count == 0)
                {
                    return;
                }

                DataTable dtTable = allTables.Tables[0];
                // Items are cleared only once a result has arrived, so the early return above
                // keeps the old entries.
                DrpSourceKey.Items.Clear();
                foreach (DataRow dr in dtTable.Rows)
                {
                    // The text shows SourceInformation, and the value is the SourceKey that
                    // InitializeSessionList passes to the list query.
                    DrpSourceKey.Items.Add(new ListItem(dr["SourceInformation"].ToString(), dr["SourceKey"].ToString()));
                }
            }
            else
                if (objUser.FollowUpFlagCode == "1")
                {
                    DataSet allTables = new DataSet();
                    allTables
                                      = BLL.ProjectManager.FollowUpList(
                                                                        "AllSourceKey"
                                                                        , 0
                                                                        , ProjectCode
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , System.DateTime.Now
                                                                        , System.DateTime.Now
                                                                        , System.DateTime.Now
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , ""
                                                                        , 0
                                                                        , ""
                                                                        , ""
                                                                        );

                    if (allTables.Tables.Count == 0)
                    {
                        return;
                    }

                    DataTable dtTable = allTables.Tables[0];
                    DrpSourceKey.Items.Clear();
                    foreach (DataRow dr in dtTable.Rows)
                    {
                        DrpSourceKey.Items.Add(new ListItem(dr["SourceInformation"].ToString(), dr["SourceKey"].ToString()));
                    }
                }
            // Sorting happens before the fallback and the selection, so Items[0] further down is
            // the first item after sorting.
            Commun.SortDrp(DrpSourceKey, true);
            // An empty list falls back to the user's own source key.
            if (DrpSourceKey.Items.Count == 0)
            {
                // The user's InterveningName and InterveningKey supply the fallback item's text
                // and value.
                DrpSourceKey.Items.Add(new ListItem(objUser.InterveningName, objUser.InterveningKey));
            }

            // The source is chosen in this order: the saved current source if it is still listed,
            // then the user's own key, then the first item.
            if (!String.IsNullOrEmpty(Session["CurrentSourceKey"].ToString()) && DrpSourceKey.Items.FindByValue(Session["CurrentSourceKey"].ToString()) != null)
            {
                // The saved key is applied through the shared helper. The two later branches save
                // their own choice through SetSourceValue.
                Commun.GetSourceValue(DrpSourceKey);
            }
            else if (DrpSourceKey.Items.FindByValue(objUser.InterveningKey) != null)
            {
                DrpSourceKey.SelectedValue = objUser.InterveningKey;
                Commun.SetSourceValue(objUser.InterveningKey);
            }
            else if (DrpSourceKey.Items.Count > 0)
            {
                DrpSourceKey.SelectedValue = DrpSourceKey.Items[0].Value;
                Commun.SetSourceValue(DrpSourceKey.Items[0].Value);
            }

            DrpSourceKey.UpdateAfterCallBack = true;
            // The selected source is kept as the intervening key for other parts of the page.
            InterveningKey = DrpSourceKey.SelectedValue;
        }

        /// <summary>
        /// The choice is saved first so that later loads select it again. A new source changes the
        /// query, so the list is then fetched again.
        /// </summary>
        protected void DrpSourceKey_SelectedIndexChanged(object sender, EventArgs e)
        {
            Commun.SetSourceValue(DrpSourceKey.SelectedValue);
            InitializeSessionList();
            PositionFilterGridViewFollowUpsManagment();
            FilterGridViewFollowUpsManagment();
        }

        /// <summary>
        /// The page buttons change only the stored page index. FillPageGrid then selects row 0 of
        /// that page.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["FollowUpsManagmentCurrentPageIndex"] != 0)
            {
                Session["FollowUpsManagmentCurrentPageIndex"] = (int)Session["FollowUpsManagmentCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // No page past the last one is allowed. On an empty grid PageCount is 0, so this test
            // compares against -1.
            if ((int)Session["FollowUpsManagmentCurrentPageIndex"] != GVFollowUpsManagment.PageCount - 1)
            {
                Session["FollowUpsManagmentCurrentPageIndex"] = (int)Session["FollowUpsManagmentCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// Jumps to the first page even when it is already showing, which still moves the selection
        /// back to row 0.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["FollowUpsManagmentCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // On the first row or with no selection, moving to the previous row does nothing. It
            // never crosses onto the previous page.
            if (GVFollowUpsManagment.SelectedIndex != 0 && GVFollowUpsManagment.SelectedIndex != -1)
                InitializeSession(GVFollowUpsManagment.SelectedIndex - 1);
        }
        /// <summary>
        /// Moves one row down, within the current page only. On the last row it does nothing.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (GVFollowUpsManagment.SelectedIndex != GVFollowUpsManagment.Rows.Count - 1)
                InitializeSession(GVFollowUpsManagment.SelectedIndex + 1);
        }
        /// <summary>
        /// Example: with PageCount 4, the stored page becomes 3.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["FollowUpsManagmentCurrentPageIndex"] != GVFollowUpsManagment.PageCount - 1)
            {
                Session["FollowUpsManagmentCurrentPageIndex"] = GVFollowUpsManagment.PageCount - 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// Selects the first row of the stored page, since InitializeSession applies the stored
        /// page index, then writes the page label again.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (GVFollowUpsManagment.Rows.Count == 0)
            {
                // An empty grid shows "Page 0 / 0" instead of numbering from 1.
                LblStatus.Text = " Page : " + GVFollowUpsManagment.PageIndex.ToString() + " / " + GVFollowUpsManagment.PageCount.ToString();
            }
            else
            {
                // Example: PageIndex 0 of 3 pages shows " Page : 1 / 3".
                LblStatus.Text = " Page : " + (GVFollowUpsManagment.PageIndex + 1).ToString() + " / " + GVFollowUpsManagment.PageCount.ToString();
            }
            FillLblCurrentItem();
        }
        private void FillLblCurrentItem()
        {
            // The position shown is across the whole filtered list, not within the page.
            if (GVFollowUpsManagment.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVFollowUpsManagment, GVFollowUpsManagment.SelectedIndex) + 1) + " / " + CurrentViewList.Rows.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";

            // The page label repeats what FillPageGrid writes, so every change of selection keeps
            // it current.
            if (GVFollowUpsManagment.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVFollowUpsManagment.PageIndex.ToString() + " / " + GVFollowUpsManagment.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVFollowUpsManagment.PageIndex + 1).ToString() + " / " + GVFollowUpsManagment.PageCount.ToString();
            }
        }
        /// <summary>
        /// Translates the position found by GetRowIndex into the stored page and row that
        /// InitializeSession uses.
        /// </summary>
        public void SetNewIndexs()
        {
            int rowIndex = GetRowIndex();
            // GetRowIndex returns -1 when no row matches the current patient, form and project. In
            // that case the stored page and row index are left as they were.
            if (rowIndex != -1)
            {
                // Converts the row's position in the whole filtered list into a page and a row on
                // that page. For example, with PageSize 20 a match at position 47 gives page 2 and
                // row 7.
                Session["FollowUpsManagmentCurrentIndex"] = rowIndex % GVFollowUpsManagment.PageSize;
                Session["FollowUpsManagmentCurrentPageIndex"] = rowIndex / GVFollowUpsManagment.PageSize;
            }
        }
        /// <summary>
        /// Scans CurrentViewList in its stored order and returns the zero-based position of the
        /// first match, or -1 when nothing matches.
        /// </summary>
        private int GetRowIndex()
        {
            int i = 0;
            foreach (DataRow dr in CurrentViewList.Rows)
            {
                // A row is identified by project, patient and form together. The action code is
                // not part of the match, so the first row sharing those three values wins.
                if (dr["ProjectCode"].ToString() == ProjectCode && dr["PatientCode"].ToString() == PatientCode && dr["FormCode"].ToString() == FormCode)
                {
                    // The position counts rows of the whole filtered list, across all pages.
                    return i;
                }
                i++;
            }
            return -1;
        }

        /// <summary>
        /// Sorts the session view by the stored column and direction, then writes the sorted copy
        /// back.
        /// </summary>
        private void SortData()
        {
            // The view is taken from the table currently in session, so only the filtered rows are
            // sorted.
            DataView dview = CurrentViewList.DefaultView;

            // The sort string is the stored column followed by "asc" or "desc". The filter object
            // in session must already hold both of them.
            dview.Sort = ((FollowUp)Session["FollowUpsManagmentFilter"]).SortColumn + " " + ((FollowUp)Session["FollowUpsManagmentFilter"]).SortDirection;
            // Taking ToTable makes the sorted order part of the stored table. Paging and
            // GetRowIndex both rely on that row order.
            CurrentViewList = dview.ToTable();
        }
    }
}
