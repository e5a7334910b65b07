/*
 * Shows a list of users in which each item's text is the user name and its value is the user's
 * InterveningKey. The selected key is kept in session and handed to connected Web Parts through
 * IPartageInterveningCode. The first load fills the list from the user manager for the current
 * culture and selects the stored key, and a selection change writes the new key back. The filter
 * button reloads all users, keeps the entries that pass the comparison with the trimmed filter
 * text and selects the first one. Both steps set the stored key to match the visible selection.
 */
using System;
using System.Web;
using System.Web.Security;
using Anthem;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using AnthemExtensions;


namespace Modules.Users.Controls
{
    public class Modules_Users_Controls_ProjectCodeList : System.Web.UI.UserControl, Objects.Commun.IPartageInterveningCode
    {
        #region Controls

        protected Anthem.Panel PnlMenu;
        protected AnthemExtensions.FilterTextBox TxtProjectCode;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected Anthem.ListBox LstUser;

        #endregion

        #region Properties

        /// <summary>
        /// The Culture of this profile decides which language the user list is requested in.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        /// <summary>
        /// Stored under the session key "P_UserInterveningKey", shared by every page of the
        /// session; returns an empty string when unset.
        /// </summary>
        public string SelectedKey
        {
            get
            {
                if (Session["P_UserInterveningKey"] != null)
                {
                    return Session["P_UserInterveningKey"].ToString();
                }
                return "";
            }
            set
            {
                Session["P_UserInterveningKey"] = value;
            }
        }

        #endregion

        //Doit être une fonction
        [ConnectionProvider("FournisseurConsommateur")]
        public Objects.Commun.IPartageInterveningCode IPartageInterveningCode()
        {
            return this;
        }

        #region Événements

        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            if (!IsPostBack)
            {
                FillLst();

                if (!string.IsNullOrEmpty(SelectedKey))
                {
                    LstUser.SelectedValue = SelectedKey;
                }
            }
        }

        private void AddSabierToControls()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;

            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
        }

        protected void LstUser_SelectedIndexChanged(Object sender, EventArgs e)
        {
            SelectedKey = LstUser.SelectedValue;
        }

        #endregion

        #region Fonctions

        #region Procedures

        private void FillLst()
        {
            System.Collections.Generic.List<Objects.Users.User> lstUser =
                new System.Collections.Generic.List<Objects.Users.User>();

            // Requests the "All" user list for the profile's culture; this result replaces the
            // empty list created above.
            lstUser = BLL.UserManager.UsersList("All", "", Profile.Culture);

            // Cleared before refilling, because FillLst runs again on every filter click and Add
            // would otherwise append to the items already present.
            LstUser.Items.Clear();

            foreach (Objects.Users.User projCode in lstUser)
            {
                // The text shown is UserName, while the value, which serves as the selection key,
                // is InterveningKey.
                System.Web.UI.WebControls.ListItem lstItProjectCode = 
                    new System.Web.UI.WebControls.ListItem(projCode.UserName, projCode.InterveningKey);

                LstUser.Items.Add(lstItProjectCode);
            }

            // The first user is selected, and the stored key is preferred when a user still has
            // it. Otherwise the stored key follows the first user, or becomes empty when no user
            // is returned.
            if (LstUser.Items.Count != 0)
            {
                LstUser.SelectedValue = LstUser.Items[0].Value;
            }

            if (!string.IsNullOrEmpty(SelectedKey) && LstUser.Items.FindByValue(SelectedKey) != null)
            {
                LstUser.SelectedValue = SelectedKey;
            }
            else
            {
                SelectedKey = LstUser.SelectedValue;
            }

            LstUser.AutoUpdateAfterCallBack = true;
        }

        private void FindProject()
        {
            System.Collections.Generic.List<System.Web.UI.WebControls.ListItem> lstItAgent =
                new System.Collections.Generic.List<System.Web.UI.WebControls.ListItem>();

            TxtProjectCode.Text = TxtProjectCode.Text.Trim();

            // Reloads every user, so the filter applies to the full list rather than to an earlier
            // filtered result.
            FillLst();

            foreach (System.Web.UI.WebControls.ListItem lstItem in LstUser.Items)
            {
                // Items for which IsEquals returns false are kept; they are gathered separately so
                // the list can be cleared and rebuilt after the loop.
                if (!Objects.Commun.Commun.IsEquals(TxtProjectCode, lstItem.Text))
                {
                    lstItAgent.Add(lstItem);
                }
            }

            LstUser.Items.Clear();

            foreach (System.Web.UI.WebControls.ListItem lstItem in lstItAgent)
            {
                LstUser.Items.Add(lstItem);
            }

            // The first remaining user is selected and stored, overriding the key FillLst
            // restored. An empty result clears the stored key.
            if (LstUser.Items.Count != 0)
            {
                LstUser.SelectedValue = LstUser.Items[0].Value;
                SelectedKey = LstUser.SelectedValue;
            }
            else
            {
                SelectedKey = "";
            }
        }

        #endregion

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FindProject();
        }

        #endregion
    }
}
