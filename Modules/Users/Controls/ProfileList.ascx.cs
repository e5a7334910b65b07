/*
 * Shows a list of profile codes, keeps the chosen code in session state and offers it to connected
 * Web Parts through the IPartageProfileCode interface. On the first load the list is filled and
 * the stored code is selected. Picking an item writes its value straight back to session. The
 * filter button rebuilds the full list, keeps only the entries that pass the comparison against
 * the trimmed filter text, and selects the first one left. FillLst and FindRef both set the stored
 * code to match the visible selection, so consumers read what is shown.
 */
using System;
using System.Web;
using System.Web.Security;
using Anthem;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using AnthemExtensions;

namespace Modules.Users.Controls
{
    public class Modules_Users_Controls_ProfileList : System.Web.UI.UserControl, Objects.Users.IPartageProfileCode
    {
        #region Controls

        protected Anthem.Panel PnlMenu;
        protected AnthemExtensions.FilterTextBox TxtProfileCode;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected Anthem.ListBox LstProfileCode;

        #endregion

        #region Properties

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string ProfileCode
        {
            get
            {
                if (Session["P_ProfileCode"] != null)
                {
                    return Session["P_ProfileCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["P_ProfileCode"] = value;
            }
        }

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        #endregion

        //Doit être une fonction
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Users.IPartageProfileCode PartageProfileCode()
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

                if (!string.IsNullOrEmpty(ProfileCode))
                {
                    LstProfileCode.SelectedValue = ProfileCode;
                }
            }
        }

        private void AddSabierToControls()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;

            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
        }

        protected void LstProfileCode_SelectedIndexChanged(Object sender, EventArgs e)
        {
            ProfileCode = LstProfileCode.SelectedValue;
        }

        #endregion

        #region Fonctions

        #region Procedures

        private void FillLst()
        {
            Objects.Commun.Commun.FillLstReferenciel("PROFILE", LstProfileCode);

            // The first item is selected by default, and a stored code overrides it when that code
            // is still in the list; otherwise the default becomes the stored code. Example: items
            // A, B, C with session "B" selects B; with session "Z" it selects A and stores "A".
            // With no items the stored code becomes the empty selected value.
            if (LstProfileCode.Items.Count != 0)
            {
                LstProfileCode.SelectedValue = LstProfileCode.Items[0].Value;
            }

            if (!string.IsNullOrEmpty(ProfileCode) && LstProfileCode.Items.FindByValue(ProfileCode) != null)
            {
                LstProfileCode.SelectedValue = ProfileCode;
            }
            else
            {
                ProfileCode = LstProfileCode.SelectedValue;
            }

            // Makes Anthem re-render the list after callbacks, which the filter click relies on to
            // show the narrowed list.
            LstProfileCode.AutoUpdateAfterCallBack = true;
        }

        private void FindRef()
        {
            System.Collections.Generic.List<System.Web.UI.WebControls.ListItem> lstItAgent = 
                new System.Collections.Generic.List<System.Web.UI.WebControls.ListItem>();

            TxtProfileCode.Text = TxtProfileCode.Text.Trim();

            // The list is refilled first, so each filter starts from every entry rather than from
            // the result of an earlier filter.
            FillLst();

            foreach (System.Web.UI.WebControls.ListItem lstItem in LstProfileCode.Items)
            {
                // Items for which IsEquals returns false are kept; they are collected in a
                // separate list so the list control can be cleared and refilled after the loop.
                if (!Objects.Commun.Commun.IsEquals(TxtProfileCode, lstItem.Text))
                {
                    lstItAgent.Add(lstItem);
                }
            }

            LstProfileCode.Items.Clear();

            foreach (System.Web.UI.WebControls.ListItem lstItem in lstItAgent)
            {
                LstProfileCode.Items.Add(lstItem);
            }

            // The first remaining item is selected and stored, replacing what FillLst restored.
            // For example, A, B, C narrowed to B, C selects B even if C was stored. When nothing
            // is left, the stored code is cleared.
            if (LstProfileCode.Items.Count != 0)
            {
                LstProfileCode.SelectedValue = LstProfileCode.Items[0].Value;
                ProfileCode = LstProfileCode.SelectedValue;
            }
            else
            {
                ProfileCode = "";
            }
        }

        #endregion
        #endregion

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FindRef();
        }
    }
}
