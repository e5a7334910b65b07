namespace Modules.Projects.Controls
{
    using System;
    using System.Drawing;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using BLL;
    using Objects.Commun;
    using Objects.Projects;
    using Objects.Users;

    /// <summary>
    /// UserReplacementsNew
    /// </summary>
    public class Modules_Projects_Controls_UserReplacementsNew : UserControl
    {
        /// <summary>
        /// Save button
        /// </summary>
        protected ImageButton ImgBtnSave;

        /// <summary>
        /// Cancel button
        /// </summary>
        protected ImageButton ImgBtnCancel;

        /// <summary>
        /// Edit menu panel
        /// </summary>
        protected Panel PanelEditMenu;

        /// <summary>
        /// Intervening name label
        /// </summary>
        protected System.Web.UI.WebControls.Label LblInterveningName;

        /// <summary>
        /// Intervening name list
        /// </summary>
        protected DropDownList DrpInterveningName;

        /// <summary>
        /// Access name label
        /// </summary>
        protected System.Web.UI.WebControls.Label LblAccesName;

        /// <summary>
        /// Access name list
        /// </summary>
        protected DropDownList DrpAccesName;

        /// <summary>
        /// Fields panel
        /// </summary>
        protected Panel Pnl1;

        /// <summary>
        /// Detail label
        /// </summary>
        protected System.Web.UI.WebControls.Label LblDetail;

        /// <summary>
        /// Detail panel
        /// </summary>
        protected Panel PnlDetail;

        /// <summary>
        /// New panel
        /// </summary>
        protected Panel PnlNew;

        /// <summary>
        /// Get the profile
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)this.Context.Profile;
            }
        }

        /// <summary>
        /// Get ApplicationInstance
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// PageLoad
        /// </summary>
        /// <param name="sender">Source</param>
        /// <param name="e">Arguments</param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included. The detail label is reset to the
            // required-field text each time, so the duplicate message set on save lasts for one
            // response only.
            this.AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = Color.White;
            // The lists are filled only on first load. On later requests they keep their items and
            // selection from view state, which the save handler reads.
            if (!this.Page.IsPostBack)
            {
                this.FillDrpIntervening();
                this.FillDrpAccesName();
                this.InitializationGlobalisation();
            }
        }

        /// <summary>
        /// Fill DrpIntervening
        /// </summary>
        private void FillDrpIntervening()
        {
            // Every user is listed by name, and each item's value is the user's InterveningKey.
            var users = UserManager.UsersList("All", string.Empty, Profile.Culture);
            DrpInterveningName.Items.Clear();
            foreach (User user in users)
            {
                ListItem newItem = new ListItem(user.UserName, user.InterveningKey);
                DrpInterveningName.Items.Add(newItem);
            }

            Commun.SortDrp(DrpInterveningName, true);
        }

        /// <summary>
        /// Fill DrpAccesName except selected item from Change intervening
        /// </summary>
        private void FillDrpAccesName()
        {
            // The access list leaves out whoever is selected in the first list, so a user cannot
            // be made to inherit their own access. On first load this depends on
            // FillDrpIntervening having run first. If SelectedValue is empty, no user is left out.
            var users = UserManager.UsersList("All", string.Empty, Profile.Culture);
            DrpAccesName.Items.Clear();
            foreach (User user in users)
            {
                ListItem newItem = new ListItem(user.UserName, user.InterveningKey);
                // Items are compared by key, not by name, so two users with the same name are
                // still both listed.
                if (newItem.Value != DrpInterveningName.SelectedValue)
                {
                    DrpAccesName.Items.Add(newItem);
                }
            }

            Commun.SortDrp(DrpAccesName, true);
        }

        /// <summary>
        /// Add sabier to controls
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
        }

        /// <summary>
        /// Globalisation
        /// </summary>
        private void InitializationGlobalisation()
        {
            this.ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            this.LblInterveningName.Text = Resources.Projects.LblInterveningName;
            this.LblAccesName.Text = Resources.Projects.LblAccesName;
        }

        /// <summary>
        /// The click event for btn save. Save new heritage acces
        /// </summary>
        /// <param name="sender">Source</param>
        /// <param name="e">Arguments</param>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                // A pair that already exists is rejected with the exists message and nothing is
                // inserted. The check and the insert are separate calls, so they do not run as one
                // operation.
                if (!ProjectManager.HeritageAccessCount("AccesKey", DrpInterveningName.SelectedValue, DrpAccesName.SelectedValue))
                {
                    HeritageAcces byHerit = new HeritageAcces();
                    byHerit.InterveningKey = DrpInterveningName.SelectedValue;
                    byHerit.AccesKey = DrpAccesName.SelectedValue;
                    // The new pair's keys are stored in session before the insert, under fixed key
                    // names that other pages can read.
                    this.Session["UserReplacementSelectedAccesKey"] = byHerit.AccesKey;
                    this.Session["UserReplacementSelectedInterveningKey"] = byHerit.InterveningKey;
                    // Each timestamp comes from its own call to DateTime.Now in server local time,
                    // so the created, modified and last-update values can differ slightly.
                    byHerit.CreatedDate = DateTime.Now;
                    byHerit.CreatedBy = this.Page.User.Identity.Name;
                    byHerit.ModifiedDate = DateTime.Now;
                    byHerit.ModifiedBy = this.Page.User.Identity.Name;
                    byHerit.LastUpdate = DateTime.Now;
                    ProjectManager.HeritageAccesInsert("Insert", byHerit);
                    // Makes the opener page load its current address again so it shows the new
                    // row. This popup stays open.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
                else
                {
                    LblDetail.Visible = true;
                    LblDetail.Text = Resources.Messages.MsgExistData;
                }
            }
        }

        /// <summary>
        /// The click event for btn cancel
        /// </summary>
        /// <param name="sender">Source</param>
        /// <param name="e">Arguments</param>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// DrpIntervening_SelectedIndexChanged
        /// </summary>
        /// <param name="sender">Source</param>
        /// <param name="e">Arguments</param>
        protected void DrpInterveningName_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Rebuilds the access list so it leaves out the user just picked. Any earlier access
            // selection is lost when the items are cleared.
            this.FillDrpAccesName();
        }
    }
}
