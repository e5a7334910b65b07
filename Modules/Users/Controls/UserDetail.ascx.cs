/*
 * Shows the details of one user chosen by a connected web part provider, with captions taken from
 * resources. Consommation stores the user name in session and calls FillDetail, which looks the
 * user up and binds it as the single item of lstData, or hides lstData when no user matches. On
 * first load the menu is built and the treatment's default view number is stored in session.
 * CheckMenu uses that number to show the panel and set the title.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI;
using System.Web.UI.WebControls;
using Objects.Commun;
using Objects.Users;
using BLL;
using skmMenu;

namespace Modules.Users.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Users_Controls_UserDetail : System.Web.UI.UserControl
    {
        #region "Session"

        /// <summary>
        /// User name shown by the control, kept in session. It is empty when unset.
        /// </summary>
        public string UserName
        {
            get { if (Session["D_UserName"] != null) { return Session["D_UserName"].ToString(); } return ""; }
            set { Session["D_UserName"] = value; }
        }

        #endregion

        #region "Consommateur"

        /// <summary>
        /// Refreshes the detail on every call, even when the name has not changed.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageUserName c)
        {
            if (UserName != c.UserName) { UserName = c.UserName; }
            FillDetail();
        }

        #endregion

        #region "Events"

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                FillMenu();
                // Default view number for the user treatment, kept in session for CheckMenu and
                // the menu handler.
                Session["UserDetailNumControl"] = CommunManager.TreatmentsGet("TreatmentCode", Commun.USERTRAIT, Profile.Theme, Profile.Culture).DefaultViewCode;
                CheckMenu((int)Session["UserDetailNumControl"]);
            }
        }
        private void FillMenu()
        {
            Commun.SetStyleMnuCmd(MnuDetail);
            // One root item with a down-arrow image. Its single sub-item, at index 0, is the
            // Detail view.
            MnuDetail.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
        }
        #endregion

        #region "Methodes privées"

        private void FillDetail()
        {
            User obj = new User();
            List<User> lst = new List<User>();
            obj = UserManager.UsersGet("UserName", UserName, Profile.Culture);
            // A result with an empty UserName counts as not found, which leaves the list empty and
            // hides lstData.
            if (!string.IsNullOrEmpty(obj.UserName)) { lst.Add(obj); }
            if (lst.Count != 0)
            {
                lstData.DataSource = lst;
                lstData.DataBind();
                lstData.Visible = true;
                // Captions are set on the first item only, and each is guarded because the item
                // template may lack that label.
                if (lstData.Items[0].FindControl("LblInterveningKey") != null) { ((Label)lstData.Items[0].FindControl("LblInterveningKey")).Text = Resources.Commun.LblCode + " : "; }
                if (lstData.Items[0].FindControl("LblUserName") != null) { ((Label)lstData.Items[0].FindControl("LblUserName")).Text = Resources.Users.User_LblLogin + " : "; }
                if (lstData.Items[0].FindControl("LblProfileLabel") != null) { ((Label)lstData.Items[0].FindControl("LblProfileLabel")).Text = Resources.Users.UserList_GridLblProfile + " : "; }
                if (lstData.Items[0].FindControl("LblLanguageLabel") != null) { ((Label)lstData.Items[0].FindControl("LblLanguageLabel")).Text = Resources.Users.UserList_GridLblLanguage + " : "; }
                if (lstData.Items[0].FindControl("LblThemeLabel") != null) { ((Label)lstData.Items[0].FindControl("LblThemeLabel")).Text = Resources.Users.UserList_GridLblTheme + " : "; }
                if (lstData.Items[0].FindControl("LblAccesLabel") != null) { ((Label)lstData.Items[0].FindControl("LblAccesLabel")).Text = Resources.Users.LblAccesConfident + " : "; }
                if (lstData.Items[0].FindControl("LblIsActifLabel") != null) { ((Label)lstData.Items[0].FindControl("LblIsActifLabel")).Text = Resources.Users.LblActivity + " : "; }
                if (lstData.Items[0].FindControl("LblIP") != null) { ((Label)lstData.Items[0].FindControl("LblIP")).Text = Resources.Users.LblIP + " : "; }
                if (lstData.Items[0].FindControl("LblEmail") != null) { ((Label)lstData.Items[0].FindControl("LblEmail")).Text = Resources.Users.User_LblE_Mail + " : "; }
                if (lstData.Items[0].FindControl("LblFollowUpFlagLabel") != null) { ((Label)lstData.Items[0].FindControl("LblFollowUpFlagLabel")).Text = Resources.Commun.LblAccesFollowUp + " : "; }
                if (lstData.Items[0].FindControl("LblCreatedBy") != null) { ((Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : "; }
                if (lstData.Items[0].FindControl("LblCreatedDate") != null) { ((Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : "; }
                if (lstData.Items[0].FindControl("LblModifiedBy") != null) { ((Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : "; }
                if (lstData.Items[0].FindControl("LblModifiedDate") != null) { ((Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : "; }
            }
            else { lstData.Visible = false; }
            lstData.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Titles the panel with the sub-item at numcontrol, or with an empty string when the index
        /// is past the last sub-item. Example: with one sub-item, 0 gives the Detail text and 1
        /// gives an empty title.
        /// </summary>
        private void GetSelectedMenuItem(int numcontrol)
        {
            if ((MnuDetail.Items[0].SubItems.Count > numcontrol))
            {
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";

            }
            else { LblTitle.Text = ""; }

        }

        /// <summary>
        /// Only view 0 shows PnlDetail; other numbers leave its visibility unchanged.
        /// </summary>
        private void CheckMenu(int numControl)
        {
            if (numControl == 0) { PnlDetail.Visible = true; }
            GetSelectedMenuItem(numControl);

        }

        #endregion



        #region "Event Menu"

        /// <summary>
        /// Detail stores view 0 in session and shows it.
        /// </summary>
        protected void MnuDetail_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Detail":
                    Session["UserDetailNumControl"] = 0;
                    this.CheckMenu((int)Session["UserDetailNumControl"]);
                    break;
            }

        }
        #endregion
    }
}
