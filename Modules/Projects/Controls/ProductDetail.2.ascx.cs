/*
 * Shows a product detail box whose menu switches between a detail view and a dependencies view,
 * and keeps that choice in the session under the "Detail" key. The menu handler stores 1 for
 * detail or 2 for dependencies, or removes the key when "X" is chosen. Page_Load reads the key
 * back on each request to restore which panels are visible. Host pages pass data in through the
 * two DataTable properties, whose setters bind it at once.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ProductDetail : NBUsersControl
    {
        private const string DetailSessionName = "Detail";
        /// <summary>
        /// True hides the whole box, menu included; false shows it.
        /// </summary>
        public bool IsHidden
        {
            get { return !PnlGlobalDetail.Visible; }

            set { PnlGlobalDetail.Visible = !value; }
        }

        public string LblLabel
        {
            get { return LblTitle.Text; }

            set { LblTitle.Text = value; }
        }

        /// <summary>
        /// The getter returns null because the table is not kept; only the setter is meant to be
        /// used, and it binds the list right away.
        /// </summary>
        public DataTable LstData
        {
            get { return null; }
            set
            {
                lstData.DataSource = value;
                lstData.DataBind();
            }
        }
        public DataTable GVData
        {
            get { return null; }
            set
            {
                GVCompositions.DataSource = value;
                GVCompositions.DataBind();
            }
        }
        public new string ToolTip
        {
            get { return PnlGlobalDetail.ToolTip; }

            set { PnlGlobalDetail.ToolTip = value; }
        }
        /// <summary>
        /// Gives the same height to the outer panel and the detail panel.
        /// </summary>
        public Unit PanelHeight
        {
            get { return PnlGlobalDetail.Height; }

            set { PnlGlobalDetail.Height = value; PnlDetail.Height = value; }
        }


        protected void Page_Load(object sender, EventArgs e)
        {
            // With no key, the control is in the closed state that the "X" menu item sets.
            if (Session[DetailSessionName] == null)
            {
                PnlView.Visible = true;
                PnlDetail.Visible = false;
                PnlDep.Visible = false;
            }
            else
            {
                PnlView.Visible = false;
                // Any stored value other than 1, such as 2 from "Dépendances", shows the
                // dependencies panel. The cast works only if the key holds an int.
                if (((int)Session[DetailSessionName]) == 1)
                {
                    PnlDetail.Visible = true;
                    PnlDep.Visible = false;
                    // Binds the list again so its items render on this request.
                    lstData.DataBind();
                }
                else
                {
                    PnlDetail.Visible = false;
                    PnlDep.Visible = true;
                }
            }
        }
        protected void MnuDetail_MenuItemClick(Object sender, skmMenu.MenuEventArgs e)
        {
            // The item's text picks the view; any other text leaves the panels and session as they
            // are.
            switch (e.Item.ToString())
            {
                case "Detail":
                    PnlView.Visible = false;
                    PnlDetail.Visible = true;
                    PnlDep.Visible = false;
                    lstData.DataBind();
                    Session[DetailSessionName] = 1;
                    break;
                case "Dépendances":
                    PnlView.Visible = false;
                    PnlDetail.Visible = false;
                    PnlDep.Visible = true;
                    Session[DetailSessionName] = 2;
                    break;
                case "X":
                    PnlView.Visible = true;
                    PnlDetail.Visible = false;
                    PnlDep.Visible = false;
                    Session.Remove(DetailSessionName);
                    break;
            }
        }
    }
}
