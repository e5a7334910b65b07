/*
 * A popup editor for one action of a project, which steps through a paged list of actions held in
 * session state. On the first load it reads the project and action codes from the query string,
 * binds the timing-mode and role lists, and fills the form from the entry chosen by the session's
 * page index and in-page index. Saving writes the form back onto that list entry, sends the
 * update, updates related follow-ups and reloads the opener window. The navigation buttons move
 * the two session indexes and refill the form. Every state value lives in session, so the control
 * and the page that opened it read and write the same keys.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Objects.Projects;
using System.Data.SqlTypes;
using BLL;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ActionEdit : System.Web.UI.UserControl
    {
        /// <summary>
        /// Controls declared in the control's markup; the click handlers below are wired to the
        /// image buttons there.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnFin;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNew;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected global::System.Web.UI.WebControls.Panel PnlMenu;
        protected global::System.Web.UI.WebControls.Label LblTimingMode;
        protected global::System.Web.UI.WebControls.DropDownList DrpTimingMode;
        protected global::System.Web.UI.WebControls.Label LblActionLabel;
        protected global::System.Web.UI.WebControls.TextBox TxtActionLabel;
        protected global::System.Web.UI.WebControls.RequiredFieldValidator Val1;
        protected global::System.Web.UI.WebControls.Label LblRoleSource;
        protected global::System.Web.UI.WebControls.DropDownList DrpRoleSource;
        protected global::System.Web.UI.WebControls.Label LblRoleDestination;
        protected global::System.Web.UI.WebControls.DropDownList DrpRoleDestination;
        protected global::System.Web.UI.WebControls.Label LblTimingDeadLine;
        protected global::System.Web.UI.WebControls.TextBox TxtTimingDeadLine;
        protected global::System.Web.UI.WebControls.Label LblComment;
        protected global::System.Web.UI.WebControls.TextBox TxtComment;
        protected global::Anthem.CheckBox ChkActive;
        protected global::Anthem.CheckBox ChkEchantillonFlag;
        protected global::System.Web.UI.WebControls.Panel Pnl1;
        protected global::System.Web.UI.WebControls.Label LblDetail;
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        protected global::System.Web.UI.WebControls.Panel PnlProduct;

        /// <summary>
        /// The actions being browsed, shared through session with the page that opened this popup;
        /// the getter never returns null, since it stores and returns an empty list when the key is
        /// missing.
        /// </summary>
        public List<ActionBelvonia> CurrentViewList
        {
            get
            {
                if (Session["ActionCurrentViewList"] != null)
                    return (List<ActionBelvonia>)Session["ActionCurrentViewList"];
                else
                {
                    Session["ActionCurrentViewList"] = new List<ActionBelvonia>();
                    return (List<ActionBelvonia>)Session["ActionCurrentViewList"];
                }
            }
            set { Session["ActionCurrentViewList"] = value; }
        }

        /// <summary>
        /// Session-backed, so each postback keeps the project code read from the query string on
        /// the first load; an absent entry reads as an empty string.
        /// </summary>
        public string ProjectCode
        {
            get { return Session["E_ProjectCode"] != null ? Session["E_ProjectCode"].ToString() : ""; }
            set { Session["E_ProjectCode"] = value; }
        }

        public string ActionCode
        {
            get { return Session["E_ActionCode"] != null ? Session["E_ActionCode"].ToString() : ""; }
            set { Session["E_ActionCode"] = value; }
        }

        /// <summary>
        /// Number of pages in CurrentViewList, computed once on the first load; an absent entry
        /// reads as 0.
        /// </summary>
        public Int32 NumPage
        {
            get { return Session["E_NumPage"] != null ? Convert.ToInt32(Session["E_NumPage"].ToString()) : 0; }
            set { Session["E_NumPage"] = value; }
        }

        /// <summary>
        /// Rows per page, loaded from parameter "03"; used to turn the in-page index into a
        /// position in CurrentViewList.
        /// </summary>
        public Int32 RowByPage
        {
            get { return Session["E_RowByPage"] != null ? Convert.ToInt32(Session["E_RowByPage"].ToString()) : 0; }
            set { Session["E_RowByPage"] = value; }
        }

        /// <summary>
        /// Runs the hover setup and the required-field message on every request; the rest runs only
        /// on the first load, because postbacks keep the form state.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;

            if (!Page.IsPostBack)
            {
                // Blocks further keystrokes once the comment holds 250 characters, on the client
                // side only.
                this.TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                this.RowByPage = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                // NumPage is the ceiling of Count / RowByPage, e.g. 23 actions at 10 per page give
                // 2 plus 1 for the remainder of 3, so 3 pages; a RowByPage of 0 or less skips this
                // and leaves the earlier session value.
                if (this.RowByPage > 0)
                {
                    this.NumPage = (CurrentViewList.Count / RowByPage);
                    if (CurrentViewList.Count % RowByPage != 0)
                        this.NumPage += 1;
                }
                Objects.Commun.Commun.TextBoxNumerique(this.TxtTimingDeadLine);
                // The codes must be stored before the fill methods run, because FillDrpTimingMode
                // and FillEdit look up the project through ProjectCode.
                if (Request.QueryString["ProjectCode"] != null)
                    this.ProjectCode = Request.QueryString["ProjectCode"].ToString();
                if (Request.QueryString["ActionCode"] != null)
                    this.ActionCode = Request.QueryString["ActionCode"].ToString();
              

                this.FillDrpTimingMode();
                this.FillDrps();
                // Expects the opening page to have stored ActionCurrentIndex and
                // ActionCurrentPageIndex as ints; an absent entry makes the unboxing throw.
                this.FillEdit((int)Session["ActionCurrentIndex"]);

                InitializationGlobalisation();       
            }

        }

        /// <summary>
        /// Rebinds the timing-mode list for the project's timing frequency, clearing it first so
        /// that the repeated call from FillEdit does not pile up items.
        /// </summary>
        private void FillDrpTimingMode()
        {
            DrpTimingMode.Items.Clear();
            Objects.Projects.Project project = new Project();
            project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            System.Data.DataTable tb = new DataTable();
            tb = BLL.ProjectManager.ActionsList("TimingModeCode", ProjectCode, project.TimingFrequencyCode);
            this.DrpTimingMode.DataSource = tb;
            this.DrpTimingMode.DataValueField = "Code";
            // Only the culture "FR" gets French labels; any other culture falls back to English.
            if (Profile.Culture == "FR")
                this.DrpTimingMode.DataTextField = "LabelFr";
            else
                this.DrpTimingMode.DataTextField = "LabelEn";
            this.DrpTimingMode.DataBind();
            string nbDayViewProject = BLL.CommunManager.ParametersGet("Code", "04").Value;
            // The sample checkbox is shown only for projects whose proportioning type is "1";
            // UpdateAfterCallBack makes the Anthem control re-render with that visibility after a
            // callback.
            if (project.ProportioningTypeCode == "1")
                this.ChkEchantillonFlag.Visible = true;
            else
                this.ChkEchantillonFlag.Visible = false;
            this.ChkEchantillonFlag.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Both role lists are filled from the same "ROLE" reference set and then sorted, so they
        /// offer the same choices.
        /// </summary>
        private void FillDrps()
        {
            Objects.Commun.Commun.FillDrp("ROLE", this.DrpRoleSource, Profile.Culture);
            Objects.Commun.Commun.FillDrp("ROLE", this.DrpRoleDestination, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpRoleSource, true);
            Objects.Commun.Commun.SortDrp(DrpRoleDestination, true);
        }

        private void AddSabierToControls()
        {            
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Sets tooltips and label captions from resources, so the captions follow the current
        /// culture.
        /// </summary>
        private void InitializationGlobalisation()
        {
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            this.LblActionLabel.Text = Resources.Projects.LblActionlabel;
            this.LblRoleSource.Text = Resources.Projects.LblRoleSourceLabel;
            this.LblRoleDestination.Text = Resources.Projects.LblRoleDestinationLabel;
            this.LblTimingMode.Text = Resources.Projects.LblTimingModeLabel;
            this.LblComment.Text = Resources.Projects.LblComment;
            this.LblTimingDeadLine.Text = Resources.Projects.LblTimingDeadLineLabel;
            this.ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            this.ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            this.ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            this.ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            this.ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            this.ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            this.ChkEchantillonFlag.Text = Resources.Projects.LblEchantillon;
            this.ChkActive.Text = Resources.Projects.LblActive;
        }

        /// <summary>
        /// Takes an index within the current page and adds currentPage * RowByPage to reach the
        /// list position, e.g. page 2 with 10 rows and index 3 gives 23; if that position is past
        /// the end of the list, the form is left as it was.
        /// </summary>
        private void FillEdit(int index)
        {
            int currentPage = (int)Session["ActionCurrentPageIndex"];
            if (currentPage != 0)
                index += (currentPage * this.RowByPage);
            ActionBelvonia action = new ActionBelvonia();
            if (this.CurrentViewList.Count > index)
            {
                action = this.CurrentViewList[index];
                // Rebinding and then appending the action's own timing mode keeps the
                // SelectedValue assignment below from failing when the bound list lacks that code;
                // if the list already holds it, it appears twice.
                this.FillDrpTimingMode();
                this.AddCurrentTimingModeToDrp(action.TimingModeCode);
                this.TxtActionLabel.Text = action.ActionLabel;
                // Records which action is shown, so that other code reading ActionSelectedKey sees
                // the current one.
                Session["ActionSelectedKey"] = action.ActionCode;
                this.TxtComment.Text = action.Comment;
                this.DrpTimingMode.SelectedValue = action.TimingModeCode;
                this.TxtTimingDeadLine.Text = action.TimingDeadLineCode.ToString();
                this.DrpRoleSource.SelectedValue = action.RoleSourceCode;
                this.DrpRoleDestination.SelectedValue = action.RoleDestinationCode;
                // Flags are stored as the strings "1" and "0"; any value other than "1" shows as
                // unchecked.
                if (action.EchantillonFlagCode == "1")
                    this.ChkEchantillonFlag.Checked = true;
                else
                    this.ChkEchantillonFlag.Checked = false;
                
                //Propriété de Actif
                if (action.ActivityFlagCode == "1")
                    this.ChkActive.Checked = true;
                else
                    this.ChkActive.Checked = false;
            }

        }

        /// <summary>
        /// Looks up the label of the given code under the project's timing frequency and appends it
        /// as a new item, with no check for duplicates.
        /// </summary>
        private void AddCurrentTimingModeToDrp(string timingModeCode)
        {
            Objects.Projects.Project project = new Project();
            project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            string label = BLL.CommunManager.ReferencesGetLabel("KeyCode", timingModeCode, project.TimingFrequencyCode, Profile.Culture);
            this.DrpTimingMode.Items.Add(new ListItem(label, timingModeCode));
        }

        /// <summary>
        /// Saves only when the validators pass and the list position from GetIndex exists; the
        /// edits are written onto the list entry and then sent to ActionsUpdate.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                Objects.Projects.ActionBelvonia actionMax = new ActionBelvonia();
                actionMax = ProjectManager.ActionGet("MaxAction", ProjectCode, "", Profile.Culture);

                int currentIndex = Objects.Commun.Commun.GetIndex((int)Session["ActionCurrentPageIndex"], this.RowByPage, (int)Session["ActionCurrentIndex"]);
                Objects.Projects.ActionBelvonia action = new ActionBelvonia();
                if (this.CurrentViewList.Count > currentIndex)
                {
                    action = this.CurrentViewList[currentIndex];
                    // Keeps the activity flag as it was before the edit, so a change from active
                    // to inactive can be detected after the update.
                    string currentFlag = action.ActivityFlagCode;
                    // A label is accepted if it is unchanged or if ActionsCount finds no other
                    // action of the project using it; otherwise only the existing-data alert is
                    // shown and nothing is saved.
                    if (action.ActionLabel == TxtActionLabel.Text || !BLL.ProjectManager.ActionsCount("ActionLabel", ProjectCode, "", TxtActionLabel.Text))
                    {
                        // These session values are reset from the action because ActionsGenerate
                        // and the follow-up calls below read ProjectCode and ActionCode.
                        ProjectCode = action.ProjectCode;
                        ActionCode = action.ActionCode;
                        Session["ActionSelectedKey"] = action.ActionCode;
                        action.ActionLabel = TxtActionLabel.Text;
                        action.Comment = TxtComment.Text;
                        action.TimingModeCode = DrpTimingMode.SelectedValue;
                        // An empty deadline keeps the action's previous value rather than writing
                        // zero; non-numeric text makes Convert.ToInt32 throw.
                        if (!string.IsNullOrEmpty(TxtTimingDeadLine.Text))
                            action.TimingDeadLineCode = Convert.ToInt32(TxtTimingDeadLine.Text);
                        action.RoleSourceCode = DrpRoleSource.SelectedValue;
                        action.RoleDestinationCode = DrpRoleDestination.SelectedValue;
                        if (ChkEchantillonFlag.Checked)
                            action.EchantillonFlagCode = "1";
                        else
                            action.EchantillonFlagCode = "0";
                        if (ChkActive.Checked)
                            action.ActivityFlagCode = "1";
                        else
                            action.ActivityFlagCode = "0";
                        action.ModifiedDate = DateTime.Now;
                        action.ModifiedBy =this.Page.User.Identity.Name;
                        action.LastUpdate = DateTime.Now;

                        BLL.ProjectManager.ActionsUpdate("Update", action);
                        // Follow-ups are deleted only when this save switches the action from
                        // active to inactive, not when it was already inactive.
                        if (currentFlag != action.ActivityFlagCode && action.ActivityFlagCode == "0")
                            BLL.ProjectManager.FollowUpDelete("DeleteInactifFollowUp", ProjectCode, ActionCode, "", "00");
                        // Follow-ups are generated only for actions linked to a form; the
                        // confirmation alert appears only if the action is active.
                        if (!String.IsNullOrEmpty(action.FormCode))
                        {
                            this.ActionsGenerate();
                            if (action.ActivityFlagCode == "1")
                                BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgActionGenerated);
                        }
                        Objects.Projects.Project project = new Project();
                        project = ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                        // The sample flag is pushed to the follow-ups only for proportioning type
                        // "1", the same case in which its checkbox is shown.
                        if (project.ProportioningTypeCode == "1")
                            ProjectManager.FollowUpsUpdateEchantillon("ActionCode", action.ProjectCode, action.ActionCode, action.EchantillonFlagCode, this.Page.User.Identity.Name);
        
                        // Reloads the opener window so it shows the saved values.
                        Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    }
                    else
                        BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgExistData);
                }


            }
        }

        /// <summary>
        /// Errors from follow-up generation are shown as an alert instead of propagating, so the
        /// update that came before still stands and the save finishes.
        /// </summary>
        private void ActionsGenerate()
        {
            try
            {
                BLL.ProjectManager.FollowUpsManagment("OneActionForAllPateint", ProjectCode, ActionCode, "");
            }
            catch (Exception ex)
            {
                BLL.MessageManager.AlertMsg(ex.Message);
            }
        }

        /// <summary>
        /// Closes the popup without saving; anything edited since the last save is discarded.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {

            Response.Write("<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// Needs Session["SitePath"] to be set; the new-action page receives the current project
        /// code.
        /// </summary>
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ActionsNew.aspx?ProjectCode=" + this.ProjectCode);
        }

        /// <summary>
        /// Moves forward only while the list position is below the last entry and the in-page index
        /// is below RowByPage - 1, so with 10 rows the index stops at 9 and never crosses into the
        /// next page.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (Objects.Commun.Commun.GetIndex((int)Session["ActionCurrentPageIndex"], this.RowByPage, (int)Session["ActionCurrentIndex"]) < (this.CurrentViewList.Count - 1))
                if ((int)Session["ActionCurrentIndex"] < (this.RowByPage - 1))
                {
                    Session["ActionCurrentIndex"] = (int)Session["ActionCurrentIndex"] + 1;
                    this.FillEdit((int)Session["ActionCurrentIndex"]);
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");      
                }
        }

        /// <summary>
        /// Moves back only within the current page; at index 0 nothing happens, and the previous
        /// page is reached only through ImgBtnPrevPage.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ActionCurrentIndex"] > 0)
            {
                Session["ActionCurrentIndex"] = (int)Session["ActionCurrentIndex"] - 1;
                this.FillEdit((int)Session["ActionCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");      
            }
        }

        /// <summary>
        /// Stepping to the previous page resets the in-page index to 0, so the form shows that
        /// page's first row.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ActionCurrentPageIndex"] != 0)
            {
                Session["ActionCurrentPageIndex"] = (int)Session["ActionCurrentPageIndex"] - 1;
                Session["ActionCurrentIndex"] = 0;
                this.FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Compares with NumPage - 1, the last page index; NumPage is set on the first load, so
        /// actions added to the list later do not change it.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ActionCurrentPageIndex"] != (this.NumPage - 1))
            {
                Session["ActionCurrentPageIndex"] = (int)Session["ActionCurrentPageIndex"] + 1;
                Session["ActionCurrentIndex"] = 0;
                this.FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Always goes to the first row of the first page, with no check, and reloads the opener.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["ActionCurrentPageIndex"] = 0;
            Session["ActionCurrentIndex"] = 0;
            this.FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Jumps to the first row of the last page, not to the last row; nothing happens if that
        /// page is already current.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ActionCurrentPageIndex"] != (this.NumPage - 1))
            {
                Session["ActionCurrentPageIndex"] = this.NumPage - 1;
                Session["ActionCurrentIndex"] = 0;
                this.FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void DrpTimingMode_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Typed access to the current user's profile, whose Culture selects labels and lookups
        /// above.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        /// <summary>
        /// Exposes the application object as its typed class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

    }
}
