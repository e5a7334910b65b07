/*
 * Drives a popup form that edits one user picked from a paged list kept in session. It can save
 * changes, reset a password, step through users and pages, and create a new profile inline. Two
 * session values, UserCurrentPageIndex and UserCurrentIndex (the position within a page), are
 * combined with RowByPage to select an entry of CurrentViewList. Page_Load recomputes RowByPage
 * and NumPage on every request. On the first request it fills the lists, then loads the current
 * user through FillEdit. The navigation and save handlers move the session position, refill the
 * form and write a script that reloads the window that opened the popup.
 */
namespace Modules.Users.Controls {
    
    
    /// <summary>
    /// Modules_Users_Controls_UserEdit
    /// </summary>
    public class Modules_Users_Controls_UserEdit : System.Web.UI.UserControl {
        
        /// <summary>
        /// ImgBtnDebut control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        
        /// <summary>
        /// ImgBtnPrevPage control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        
        /// <summary>
        /// ImgBtnPrés control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        
        /// <summary>
        /// ImgBtnSuiv control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        
        /// <summary>
        /// ImgBtnNextPage control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        
        /// <summary>
        /// ImgBtnFin control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnFin;
        
        /// <summary>
        /// ImgBtnDelete control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnDelete;
        
        /// <summary>
        /// ImgBtnRasPass control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnRasPass;
        
        /// <summary>
        /// ImgBtnNew control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNew;
        
        /// <summary>
        /// ImgBtnSave control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        
        /// <summary>
        /// ImgBtnCancel control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        
        /// <summary>
        /// PanelEditMenu control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PanelEditMenu;
        
        /// <summary>
        /// LblUserName control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblUserName;
        
        /// <summary>
        /// TxtUsername control.
        /// </summary>
        protected global::System.Web.UI.WebControls.TextBox TxtUsername;
        
        /// <summary>
        /// RfvalidTxtUsername control.
        /// </summary>
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RfvalidTxtUsername;
        
        /// <summary>
        /// LblLanguage control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblLanguage;
        
        /// <summary>
        /// DrpLangue control.
        /// </summary>
        protected global::System.Web.UI.WebControls.DropDownList DrpLangue;
        
        /// <summary>
        /// LblTheme control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblTheme;
        
        /// <summary>
        /// DrpTheme control.
        /// </summary>
        protected global::System.Web.UI.WebControls.DropDownList DrpTheme;
        
        /// <summary>
        /// LblProfile control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblProfile;
        
        /// <summary>
        /// DrpProfile control.
        /// </summary>
        protected global::System.Web.UI.WebControls.DropDownList DrpProfile;
        
        /// <summary>
        /// LblConfident control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblConfident;
        
        /// <summary>
        /// DrpConfident control.
        /// </summary>
        protected global::System.Web.UI.WebControls.DropDownList DrpConfident;
        
        /// <summary>
        /// LblActivity control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblActivity;
        
        /// <summary>
        /// DrpActivity control.
        /// </summary>
        protected global::System.Web.UI.WebControls.DropDownList DrpActivity;
        
        /// <summary>
        /// LblIP control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblIP;
        
        /// <summary>
        /// TxtIP control.
        /// </summary>
        protected global::System.Web.UI.WebControls.TextBox TxtIP;
        
        /// <summary>
        /// LblComment control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblComment;
        
        /// <summary>
        /// TxtComment control.
        /// </summary>
        protected global::System.Web.UI.WebControls.TextBox TxtComment;
        
        /// <summary>
        /// LblFollowUp control.
        /// </summary>
        protected global::Anthem.Label LblFollowUp;
        
        /// <summary>
        /// RbtFollowUp control.
        /// </summary>
        protected global::Anthem.RadioButtonList RbtFollowUp;
        
        /// <summary>
        /// PnlTable control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PnlTable;
        
        /// <summary>
        /// LblDetail control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblDetail;
        
        /// <summary>
        /// PnlDetail control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        
        /// <summary>
        /// PnlNewUser control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PnlNewUser;
        
        /// <summary>
        /// ImgBtnProfileSave control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnProfileSave;
        
        /// <summary>
        /// ImgBtnProfileCancel control.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnProfileCancel;
        
        /// <summary>
        /// PnlProfileMenu control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PnlProfileMenu;
        
        /// <summary>
        /// LblTitle control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblTitle;
        
        /// <summary>
        /// LblLabel control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblLabel;
        
        /// <summary>
        /// TxtLabel control.
        /// </summary>
        protected global::System.Web.UI.WebControls.TextBox TxtLabel;
        
        /// <summary>
        /// RequiredFieldValidator3 control.
        /// </summary>
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        
        /// <summary>
        /// Pnl control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel Pnl;
        
        /// <summary>
        /// LblDetailProfile control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Label LblDetailProfile;
        
        /// <summary>
        /// PnlDetailProfile control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PnlDetailProfile;
        
        /// <summary>
        /// PnlNewProfile control.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PnlNewProfile;
        
        /// <summary>
        /// Profile property.
        /// </summary>
        protected ProfileCommon Profile {
            // Casts the request's profile to ProfileCommon; its Culture selects the language of
            // the filled lists and its Theme is handed to SetItemColor.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// The list of users being browsed, shared through the session so it survives postbacks.
        /// The list has no page of its own here: a page is a slice of RowByPage entries, addressed
        /// by UserCurrentPageIndex.
        /// </summary>
        public System.Collections.Generic.List<Objects.Users.User> CurrentViewList {
            get {
                // When the session has no list yet, an empty one is stored and returned, so
                // callers never receive null and can read Count directly.
                if ((Session["UserCurrentViewList"] != null)) {
                    return ((System.Collections.Generic.List<Objects.Users.User>)(Session["UserCurrentViewList"]));
                }
                Session["UserCurrentViewList"] = new System.Collections.Generic.List<Objects.Users.User>();
                return ((System.Collections.Generic.List<Objects.Users.User>)(Session["UserCurrentViewList"]));
            }
            set {
                Session["UserCurrentViewList"] = value;
            }
        }
        
        /// <summary>
        /// Returns an empty string instead of null when nothing is stored; FillEdit records the
        /// shown user's name here.
        /// </summary>
        public string UserName {
            get {
                if ((Session["P_UserName"] != null)) {
                    return Session["P_UserName"].ToString();
                }
                return "";
            }
            set {
                Session["P_UserName"] = value;
            }
        }
        
        /// <summary>
        /// Rows per page. It reads as 0 until Page_Load stores the parameter value, and 0 is
        /// treated as "no paging" when NumPage is computed.
        /// </summary>
        public int RowByPage {
            get {
                if ((Session["E_RowByPage"] != null)) {
                    return System.Convert.ToInt32(Session["E_RowByPage"]);
                }
                return 0;
            }
            set {
                Session["E_RowByPage"] = value;
            }
        }
        
        /// <summary>
        /// Page count derived from CurrentViewList and RowByPage in Page_Load; ImgBtnNextPage_Click
        /// and ImgBtnFin_Click use NumPage - 1 as the last page index.
        /// </summary>
        public int NumPage {
            get {
                if ((Session["E_NumPage"] != null)) {
                    return System.Convert.ToInt32(Session["E_NumPage"]);
                }
                return 0;
            }
            set {
                Session["E_NumPage"] = value;
            }
        }
        
        /// <summary>
        /// Key of the user currently shown, copied from the list entry by FillEdit; it reads as an
        /// empty string when unset.
        /// </summary>
        public string InterveningKey {
            get {
                if ((Session["E_InterveningKey"] != null)) {
                    return Session["E_InterveningKey"].ToString();
                }
                return "";
            }
            set {
                Session["E_InterveningKey"] = value;
            }
        }
        
        /// <summary>
        /// Load runs before the postback click handlers, so RowByPage and NumPage are already
        /// current when navigation reads them.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            // Re-read on every request rather than cached, so a changed parameter takes effect on
            // the next postback.
            this.RowByPage = System.Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
            // NumPage is the ceiling of Count / RowByPage. For example, 23 users at 10 per page
            // give 23 / 10 = 2, and since 23 % 10 = 3 is not zero the next step adds one, giving 3
            // pages. When RowByPage is 0 both steps are skipped and NumPage keeps whatever value
            // the session already held.
            if ((this.RowByPage != 0)) {
                this.NumPage = (this.CurrentViewList.Count / this.RowByPage);
            }
            if (((this.RowByPage != 0) 
                        && ((this.CurrentViewList.Count % this.RowByPage) != 0))) {
                this.NumPage = (this.NumPage + 1);
            }
            this.AddSabierToControls();
            // These labels are reset to the required-field message on every request, which also
            // clears a duplicate-label message shown by an earlier ImgBtnProfileSave_Click.
            this.LblDetailProfile.Text = Resources.Messages.MsgRequiredField;
            this.LblDetailProfile.ForeColor = System.Drawing.Color.White;
            this.LblDetail.Text = Resources.Messages.MsgRequiredField;
            this.LblDetail.ForeColor = System.Drawing.Color.White;
            // Disabled on every request, so the delete button can never be clicked.
            ImgBtnDelete.Enabled = false;
            // Lists are filled only on the first request and rely on view state afterwards;
            // refilling on postback would discard the user's selections.
            if ((IsPostBack == false)) {
                // The first follow-up option is preselected as a default; FillEdit then overrides
                // it with the user's own flag when the index finds a user.
                Objects.Commun.Commun.FillRbt("ACCESMODECODE", "REFERENCE", RbtFollowUp, this.Profile.Culture);
                if ((RbtFollowUp.Items.Count != 0)) {
                    RbtFollowUp.SelectedValue = RbtFollowUp.Items[0].Value;
                }
                // The drop-downs must hold their items before FillEdit assigns SelectedValue to
                // them, so FillDrps has to run first.
                this.FillDrps();
                // Unboxing with (int) requires UserCurrentIndex to be present in the session
                // before this control loads; a missing value throws instead of defaulting to 0.
                this.FillEdit(((int)(Session["UserCurrentIndex"])));
                this.InitializationGlobalisation();
            }
            // Runs on every request, postbacks included, after any refill of DrpProfile, so the
            // profile list is coloured for the current theme.
            this.SetItemsColors();
        }
        
        private void SetItemsColors() {
            Objects.Commun.Commun.SetItemColor(this.DrpProfile, this.Profile.Theme);
        }
        
        private void InitializationGlobalisation() {
            ImgBtnProfileSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnProfileCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            LblUserName.Text = Resources.Users.User_LblLogin;
            LblConfident.Text = Resources.Users.UserList_GridLblConfidentiality;
            LblActivity.Text = Resources.Users.LblActivity;
            LblLanguage.Text = Resources.Users.UserList_GridLblLanguage;
            LblComment.Text = Resources.Users.UserList_LblComment;
            LblProfile.Text = Resources.Users.UserList_GridLblProfile;
            LblTheme.Text = Resources.Users.UserList_GridLblTheme;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Users.User_LblCancel;
            ImgBtnDelete.ToolTip = Resources.Commun.MnuDelete;
            ImgBtnNew.ToolTip = Resources.Commun.MnuNew;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnRasPass.ToolTip = Resources.Users.MnuResetPassword;
            LblFollowUp.Text = Resources.Commun.LblAccesFollowUp;
        }
        
        /// <summary>
        /// Passes each listed image button to AddSurvol; ImgBtnDelete and ImgBtnPrevPage are not in
        /// the list.
        /// </summary>
        private void AddSabierToControls() {
            Objects.Commun.Commun.AddSurvol(ImgBtnProfileCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnProfileSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnRasPass);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }
        
        /// <summary>
        /// Fills every drop-down in the culture of the current profile. The confidentiality and
        /// activity lists share the same "OUINON" keyword.
        /// </summary>
        private void FillDrps() {
            Objects.Commun.Commun.FillDrp("THEME", DrpTheme, this.Profile.Culture);
            Objects.Commun.Commun.FillDrp("PRJLANG", DrpLangue, this.Profile.Culture);
            Objects.Commun.Commun.FillDrp("OUINON", DrpConfident, this.Profile.Culture);
            Objects.Commun.Commun.FillDrp("OUINON", DrpActivity, this.Profile.Culture);
            this.FillDrpProfile();
        }
        
        /// <summary>
        /// Refilling is done in three steps: load the PROFILE reference entries, sort the list,
        /// then append the "M" item after sorting so that item is placed after the sorted entries.
        /// ImgBtnProfileSave_Click also calls this to show a profile it has just created.
        /// </summary>
        private void FillDrpProfile() {
            Objects.Commun.Commun.FillDrpReferenciel("PROFILE", DrpProfile);
            Objects.Commun.Commun.SortDrp(DrpProfile, true);
            Objects.Commun.Commun.AddItemToDrp(DrpProfile, "M");
        }
        
        /// <summary>
        /// The index argument is a position within the current page. It is turned into an absolute
        /// list index; for example, page 2, row 4 with 10 rows per page gives 4 + 2 * 10 = 24.
        /// </summary>
        private void FillEdit(int index) {
            int currentPageIndex = ((int)(Session["UserCurrentPageIndex"]));
            if ((currentPageIndex != 0)) {
                index = (index 
                            + (currentPageIndex * this.RowByPage));
            }
            Objects.Users.User user = new Objects.Users.User();
            // When the index is beyond the list, nothing is loaded and the form keeps its previous
            // values.
            if ((this.CurrentViewList.Count > index)) {
                user = this.CurrentViewList[index];
                // Records the name and key of the shown user in the session so later requests know
                // which user is on screen.
                this.UserName = user.UserName;
                this.InterveningKey = user.InterveningKey;
                TxtUsername.Text = user.UserName;
                DrpLangue.SelectedValue = user.LanguageCode;
                DrpTheme.SelectedValue = user.ThemeCode;
                DrpActivity.SelectedValue = user.IsActif;
                DrpConfident.SelectedValue = user.AccesCode;
                DrpProfile.SelectedValue = user.ProfileCode;
                TxtIP.Text = user.IP;
                TxtComment.Text = user.Comment;
                this.RbtFollowUp.SelectedValue = user.FollowUpFlagCode;
            }
        }
        
        /// <summary>
        /// Saves only when every validator on the page passes, for example the required user name.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (this.Page.IsValid) {
                // The entry to update is located by handing the session page, RowByPage and the
                // in-page index to GetIndex, and its bounds are checked against the list.
                int index = Objects.Commun.Commun.GetIndex(((int)(Session["UserCurrentPageIndex"])), this.RowByPage, ((int)(Session["UserCurrentIndex"])));
                if ((this.CurrentViewList.Count > index)) {
                    Objects.Users.User user = new Objects.Users.User();
                    user = this.CurrentViewList[index];
                    user.UserName = TxtUsername.Text;
                    user.LanguageCode = DrpLangue.SelectedValue;
                    user.ThemeCode = DrpTheme.SelectedValue;
                    user.AccesCode = DrpConfident.SelectedValue;
                    user.IsActif = DrpActivity.SelectedValue;
                    user.ProfileCode = DrpProfile.SelectedValue;
                    // Modification and last-update times are both taken from the server clock, and
                    // the modifier is the signed-in user's identity name.
                    user.ModifiedDate = System.DateTime.Now;
                    user.ModifiedBy = this.Page.User.Identity.Name;
                    user.LastUpdate = System.DateTime.Now;
                    user.Comment = TxtComment.Text;
                    user.IP = TxtIP.Text;
                    user.FollowUpFlagCode = RbtFollowUp.SelectedValue;
                    BLL.UserManager.UsersUpdate("Update", user);
                    // The script reloads the opener window so it shows the saved values; the popup
                    // itself stays open.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
            }
        }
        
        protected void ImgBtnNew_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // The target path is built from the session's SitePath; ToString on a missing value
            // throws instead of redirecting.
            Response.Redirect(("/" 
                            + (Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserNew.aspx")));
        }
        
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // Closes the popup from the browser, without saving anything.
            Response.Write("<body><script>window.close();</script></body>");
        }
        
        /// <summary>
        /// Asks for confirmation first. The "#1" placeholder in the message is replaced with the
        /// user name, and ResetPassword is handed to ConfirmPost as the action to run.
        /// </summary>
        protected void ImgBtnRasPass_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            int index = Objects.Commun.Commun.GetIndex(((int)(Session["UserCurrentPageIndex"])), this.RowByPage, ((int)(Session["UserCurrentIndex"])));
            if ((this.CurrentViewList.Count > index)) {
                Objects.Users.User user = new Objects.Users.User();
                user = this.CurrentViewList[index];
                string userName = user.UserName;
                BLL.Delegate d = new BLL.Delegate(this.ResetPassword);
                BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmResetPassword.Replace("#1", userName), d);
            }
        }
        
        protected void ImgBtnDelete_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
        }
        
        /// <summary>
        /// Recomputes the index from the session at the moment it runs instead of capturing it, so
        /// it acts on the user the session points to at that time. The new password returned by
        /// UserManager is HTML-encoded before being shown in the alert.
        /// </summary>
        private void ResetPassword() {
            int index = Objects.Commun.Commun.GetIndex(((int)(Session["UserCurrentPageIndex"])), this.RowByPage, ((int)(Session["UserCurrentIndex"])));
            if ((this.CurrentViewList.Count > index)) {
                Objects.Users.User user = new Objects.Users.User();
                user = this.CurrentViewList[index];
                BLL.MessageManager.Alert("MsgNewPassword", System.Web.HttpUtility.HtmlEncode(BLL.UserManager.ResetPassword(user.UserName)));
            }
        }
        
        private void DeleteUser(string userName) {
        }
        
        /// <summary>
        /// Moves to the next user only while both limits hold: the absolute index is below the last
        /// list entry, and the in-page index is below RowByPage - 1. With 10 rows per page, Next
        /// stops at in-page index 9; moving to the next page is left to ImgBtnNextPage_Click.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (((Objects.Commun.Commun.GetIndex(((int)(Session["UserCurrentPageIndex"])), this.RowByPage, ((int)(Session["UserCurrentIndex"]))) 
                        < (this.CurrentViewList.Count - 1)) 
                        && (((int)(Session["UserCurrentIndex"])) < (this.RowByPage - 1)))) {
                Session["UserCurrentIndex"] = (((int)(Session["UserCurrentIndex"])) + 1);
                this.FillEdit(((int)(Session["UserCurrentIndex"])));
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        
        /// <summary>
        /// Steps back only within the current page. At in-page index 0 it does nothing and writes
        /// no reload script.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((((int)(Session["UserCurrentIndex"])) > 0)) {
                Session["UserCurrentIndex"] = (((int)(Session["UserCurrentIndex"])) - 1);
                this.FillEdit(((int)(Session["UserCurrentIndex"])));
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        
        /// <summary>
        /// On page 0 nothing happens. Otherwise the page goes back one and the form shows that
        /// page's first user.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((((int)(Session["UserCurrentPageIndex"])) != 0)) {
                Session["UserCurrentPageIndex"] = (((int)(Session["UserCurrentPageIndex"])) - 1);
                Session["UserCurrentIndex"] = 0;
                this.FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        
        /// <summary>
        /// Stops once the current page equals NumPage - 1. A page change always restarts at that
        /// page's first row.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((((int)(Session["UserCurrentPageIndex"])) != (this.NumPage - 1))) {
                Session["UserCurrentPageIndex"] = (((int)(Session["UserCurrentPageIndex"])) + 1);
                Session["UserCurrentIndex"] = 0;
                this.FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        
        /// <summary>
        /// Always goes back to the first user of the first page, even when already there.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Session["UserCurrentPageIndex"] = 0;
            Session["UserCurrentIndex"] = 0;
            this.FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }
        
        /// <summary>
        /// Jumps to the first row of the last page, not its last row; when already on the last page
        /// nothing is written.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((((int)(Session["UserCurrentPageIndex"])) != (this.NumPage - 1))) {
                Session["UserCurrentPageIndex"] = (this.NumPage - 1);
                Session["UserCurrentIndex"] = 0;
                this.FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        
        /// <summary>
        /// Selecting the "NEW" value swaps the user panel for the new-profile form, and any other
        /// value swaps them back. The title label is set in both cases.
        /// </summary>
        protected void DrpProfile_SelectedIndexChanged(object sender, System.EventArgs e) {
            string selectedProfile = DrpProfile.SelectedValue;
            string nkey = selectedProfile;
            if (((nkey != null) 
                        && (nkey == "NEW"))) {
                PnlNewUser.Visible = false;
                PnlNewProfile.Visible = true;
            }
            else {
                PnlNewUser.Visible = true;
                PnlNewProfile.Visible = false;
            }
            LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", "PROFILE", "TITLE");
        }
        
        /// <summary>
        /// Inserts a profile only when ReferencielsCount reports no existing PROFILE entry with the
        /// same label; a duplicate label shows the "data exists" message instead.
        /// </summary>
        protected void ImgBtnProfileSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (this.Page.IsValid) {
                Objects.Commun.Referenciel referenciel = new Objects.Commun.Referenciel();
                if ((BLL.CommunManager.ReferencielsCount("Label", TxtLabel.Text, "PROFILE") == false)) {
                    referenciel.KeyWord = "PROFILE";
                    // The new code comes from the REFERENCIEL counter, and the same code is then
                    // passed to InsertTreatmentAuthorisations for the new profile.
                    referenciel.Code = BLL.CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    referenciel.Label = TxtLabel.Text;
                    referenciel.CreatedDate = System.DateTime.Now;
                    referenciel.CreatedBy = this.Page.User.Identity.Name;
                    referenciel.ModifiedDate = System.DateTime.Now;
                    referenciel.ModifiedBy = this.Page.User.Identity.Name;
                    referenciel.LastUpdate = System.DateTime.Now;
                    BLL.CommunManager.ReferencielsInsert("Insert", referenciel);
                    Objects.Commun.Commun.InsertTreatmentAuthorisations(referenciel.Code);
                    PnlNewUser.Visible = true;
                    PnlNewProfile.Visible = false;
                    // The list is refilled so it includes the new entry. FindByValue guards the
                    // selection, because assigning a SelectedValue that is not in the list throws.
                    this.FillDrpProfile();
                    if ((DrpProfile.Items.FindByValue(referenciel.Code) != null)) {
                        DrpProfile.SelectedValue = referenciel.Code;
                    }
                }
                else {
                    LblDetail.Visible = true;
                    LblDetail.Text = Resources.Messages.MsgExistData;
                }
            }
            // Runs on every path, including an invalid page, because DrpProfile may have just been
            // refilled.
            this.SetItemsColors();
        }
        
        /// <summary>
        /// Leaves the profile form without saving, and resets the profile list to its first item
        /// when the list has any.
        /// </summary>
        protected void ImgBtnProfileCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            PnlNewUser.Visible = true;
            PnlNewProfile.Visible = false;
            if ((DrpProfile.Items.Count != 0)) {
                DrpProfile.SelectedValue = DrpProfile.Items[0].Value;
            }
        }
    }
}
