/*
 * Manages the quotas-patient grid and the form-detail panel of the data visibility user control.
 * The grid's select, sort and filter handlers reload or reorder the grid and then restore the
 * selected row and page through InitializeSessionQuotasPatients. The handlers share state through
 * session keys: the patient list, the sort direction and expression, and the current row and page
 * index. FillFormsDetail fetches one follow-up record and writes it as HTML into three labels,
 * which are flagged to refresh after an Anthem callback. It adds executed or cancelled details
 * depending on the follow-up status code.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.SessionState;
using System.Web.Security;
using System.Web.Profile;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data;
using System.Drawing;
using AnthemExtensions;
using System.Web.Caching;
using System.Security.Principal;
using System.Threading;
using CrystalDecisions.CrystalReports.Engine;
using Resources;
using CrystalDecisions.Shared;
using System.Data.SqlClient;
using Anthem;
using Control = System.Web.UI.Control;
using DataRelationCollection = System.Data.DataRelationCollection;
using DataView = System.Data.DataView;
using GridView = AnthemExtensions.GridView;
using Label = Anthem.Label;
using Thread = System.Threading.Thread;
using TreeNodeCollection = System.Web.UI.WebControls.TreeNodeCollection;
using WebControl = System.Web.UI.WebControls.WebControl;

namespace Modules.Projects.Controls {
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl {
        
        /// <summary>
        /// Selects the given row and stores it in session, then restores the page saved in session
        /// if that page still exists. Otherwise it saves the grid's current page back to session.
        /// For example, with a saved page of 3 and a PageCount of 2, the grid keeps its page and
        /// session takes that value. The session page index must already hold an int, because the
        /// unboxing cast throws when the key is missing.
        /// </summary>
        private void InitializeSessionQuotasPatients(int value)
        {
            this.GVQuotasPatients.SelectedIndex = value;
            this.Session["QuotasPatientCurrentIndex"] = value;
            if (((int)(this.Session["VisibilityQuotasPatientCurrentPageIndex"])) < this.GVQuotasPatients.PageCount)
            {
                this.GVQuotasPatients.PageIndex = ((int)(this.Session["VisibilityQuotasPatientCurrentPageIndex"]));
            }
            else
            {
                this.Session["VisibilityQuotasPatientCurrentPageIndex"] = this.GVQuotasPatients.PageIndex;
            }
            // Runs after the selection and page are set, so the current-item label reflects the
            // restored position.
            this.FillLblCurrentItem();
        }
        
        protected void GVQuotasPatients_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Applies the shared row attributes for this page and the user's theme to each bound
            // row.
            Objects.Commun.Commun.RowAddAttributes(e, this,Page,Profile.Theme);
        }
        
        protected void GVQuotasPatients_SelectedIndexChanging(object sender, GridViewSelectEventArgs e) {
            // Rebinds the grid before selecting, so the new index refers to rows in the freshly
            // filled data.
            this.FillGridViewQuotasPatients();
            this.InitializeSessionQuotasPatients(e.NewSelectedIndex);
        }
        
        protected void GVQuotasPatients_Sorting(object sender, GridViewSortEventArgs e) {
            // Treats a missing direction as ascending so that the toggle below has a starting
            // value.
            if ((this.Session["RefSortDirection"] == null)) {
                this.Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            // Flips the direction on every sort, whichever column was clicked. The first sort
            // therefore goes null, then Ascending, then Descending, so it comes out descending.
            if (this.Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString())) {
                this.Session["RefSortDirection"] = SortDirection.Descending.ToString();
            }
            else {
                this.Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            this.Session["SortExpression"] = e.SortExpression;
            ((System.Collections.Generic.List<Objects.Projects.QuotasPatient>)(this.Session["QuotasPatientList"])).Sort(new Objects.Projects.QuotasPatientCollection(this.Session["RefSortDirection"].ToString(), this.Session["SortExpression"].ToString()));
            // The stored selection is left unchanged, so the selected index now points at whatever
            // row lands there after the sort.
            this.FillGridViewQuotasPatients();
        }
        
        protected void ImgBtnQuotasPatientFilter1_Click(object sender, ImageClickEventArgs e) {
            // After filtering, the selection resets to the first row, because the old index may no
            // longer exist in the narrowed data.
            this.FilterGridViewQuotasPatients();
            this.InitializeSessionQuotasPatients(0);
        }

        protected void RbtnMode_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Reapplies menu visibility for the new mode, then re-checks the menu entry recorded
            // in session. NumControl must hold an int.
            this.SetVisibilityMenu();
            this.CheckMenu(((int)(this.Session["NumControl"])));
        }
        
        private void FillFormsDetail() {
            string color = "";
            // Picks the accent colour for the heading spans from the profile theme. An unknown or
            // null theme falls back to the blue value.
            switch (Profile.Theme) {
                case "BLUE":
                    color = "#38ABE8";
                    break;
                case "GREEN":
                    color = "#b8d7b1";
                    break;
                case "CREME":
                    color = "#D6A34D";
                    break;
                default:
                    color = "#38ABE8";
                    break;
            }
            // Clears all three labels first, because the code below only appends and repeated
            // calls would otherwise stack the text.
            this.LblFormDetail1.Text = "";
            this.LblFormDetail2.Text = "";
            this.LblFormDetail3.Text = "";
            Objects.Projects.FollowUp fu = new Objects.Projects.FollowUp();
            // Looks up the follow-up for this project, action and patient.
            fu = BLL.ProjectManager.FollowUpGet("PatientCode", this.ProjectCode, this.ActionCode, this.PatientCode, "00", Profile.Culture);
            // An empty ProjectCode on the returned follow-up means no record was found. The labels
            // are still flagged for refresh so the cleared text reaches the client.
            if (string.IsNullOrEmpty(fu.ProjectCode))
            {
                this.LblFormDetail1.AutoUpdateAfterCallBack = true;
                this.LblFormDetail2.AutoUpdateAfterCallBack = true;
                this.LblFormDetail3.AutoUpdateAfterCallBack = true;
                return;
            }
            Objects.Users.User userConnected = new Objects.Users.User();
            BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name,Profile.Culture);
            // Each entry is a coloured, bold resource caption followed by a value separated by
            // </BR>. Text values are HTML-encoded, and the planned date is inserted as a short
            // date string.
            this.LblFormDetail1.Text = this.LblFormDetail1.Text + "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblVisite + " : </strong></span>" + HttpUtility.HtmlEncode(fu.FollowupLabel);
            this.LblFormDetail1.Text = this.LblFormDetail1.Text + "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + HttpUtility.HtmlEncode(fu.FollowupDateLabel);
            this.LblFormDetail1.Text = this.LblFormDetail1.Text + "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblDatePrevu + " : </strong></span>" + fu.InitialFollowupDate.ToShortDateString();
            this.LblFormDetail1.Text = this.LblFormDetail1.Text + "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblPatient + " : </strong></span>" + HttpUtility.HtmlEncode(fu.PatientCode);
            this.LblFormDetail1.Text = this.LblFormDetail1.Text + "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblStatus + " : </strong></span>" + HttpUtility.HtmlEncode(fu.FollowupStatus);
            // The second label holds source, initial source, destination and the RetardNumber
            // count, which is converted to a string before encoding.
            this.LblFormDetail2.Text = this.LblFormDetail2.Text + "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblRoleSourceLabel + " : </strong></span>" + HttpUtility.HtmlEncode(fu.SourceInformation);
            this.LblFormDetail2.Text = this.LblFormDetail2.Text + " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblUserInitial + " : </strong></span>" + HttpUtility.HtmlEncode(fu.InitialSourceInformation);
            this.LblFormDetail2.Text = this.LblFormDetail2.Text + "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblRoleDestinationLabel + " : </strong></span>" + HttpUtility.HtmlEncode(fu.DestinationInformation);
            this.LblFormDetail2.Text = this.LblFormDetail2.Text + "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblRetardNumber + " : </strong></span>" + HttpUtility.HtmlEncode(Convert.ToString(fu.RetardNumber));
            // Executer
            if ((fu.FollowupStatusCode == "01"))
            {
                Objects.Projects.FormDataHeader formHeaderDataResult = new Objects.Projects.FormDataHeader();
                // Fetches the form data header only to show its visit type label in the executed
                // block.
                formHeaderDataResult = BLL.ProjectManager.FormDataHeadersGet("PatientCode", this.ProjectCode, this.PatientCode, this.FormCode, Profile.Culture);
                // The executor shown is the follow-up's source information, and the execution time
                // is its last-update label.
                this.LblFormDetail3.Text = this.LblFormDetail3.Text + " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblExecutedBy + " : </strong></span>" + HttpUtility.HtmlEncode(fu.SourceInformation);
                this.LblFormDetail3.Text = this.LblFormDetail3.Text + " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblExecutedAt + " : </strong></span>" + HttpUtility.HtmlEncode(fu.LastUpdateLabel);
                this.LblFormDetail3.Text = this.LblFormDetail3.Text + " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Commun.LblType + " : </strong></span>" + HttpUtility.HtmlEncode(formHeaderDataResult.VisiteTypeLabel);
                this.LblFormDetail3.Text = this.LblFormDetail3.Text + " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblEchantillon + " : </strong></span>" + HttpUtility.HtmlEncode(fu.EchantillonFlagLabel);
            }
            // Annuler
            if (fu.FollowupStatusCode == "02")
            {
                Objects.Projects.Event ev = new Objects.Projects.Event();
                // Finds the event linked to this form using a key made of project, patient and
                // form codes joined by pipes, for example P1|PAT7|F3. Its comment is then shown as
                // the cancellation comment.
                ev = BLL.ProjectManager.EventsGet("DataLink", this.ProjectCode, "", this.ProjectCode + "|" + this.PatientCode + "|" + this.FormCode, Profile.Culture);
                // The cancellation time and author reuse the follow-up's last-update label and
                // source information.
                this.LblFormDetail3.Text = this.LblFormDetail3.Text + " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblCancelledAt + " : </strong></span>" + HttpUtility.HtmlEncode(fu.LastUpdateLabel);
                this.LblFormDetail3.Text = this.LblFormDetail3.Text + " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblCancelledBy + " : </strong></span>" + HttpUtility.HtmlEncode(fu.SourceInformation);
                this.LblFormDetail3.Text = this.LblFormDetail3.Text + " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(color)) + "'><strong>" + Resources.Projects.LblComment + " : </strong></span>" + HttpUtility.HtmlEncode(ev.Comment);
            }
            // For any other status code the third label stays empty. All three labels are still
            // flagged so the callback pushes the new content to the browser.
            this.LblFormDetail1.AutoUpdateAfterCallBack = true;
            this.LblFormDetail2.AutoUpdateAfterCallBack = true;
            this.LblFormDetail3.AutoUpdateAfterCallBack = true;
        }
    }
}
