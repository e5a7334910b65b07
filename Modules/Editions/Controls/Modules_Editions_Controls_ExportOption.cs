/*
 * Shows the export options for an edition: a database name kept in view state, two checkbox flags,
 * and an export type picked from a radio list. Cancel restores the defaults and hides the control.
 * Validate also hides and resets the control, but it keeps the text of the chosen export type in
 * view state under OPT_ExportModel.
 */
namespace Modules.Editions.Controls
{
    using System;
    using System.Web;
    using System.Web.UI;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Resources;
    using System.Web.UI.WebControls;
    using System.Data.SqlClient;

    public partial class Modules_Editions_Controls_ExportOption : System.Web.UI.UserControl
    {
        public string DbName
        {
            set { ViewState["DbName"] = value; }
            // DbName must be set before it is read, because the getter fails if the view-state
            // entry is missing.
            get { return ViewState["DbName"].ToString(); }
        }

        public bool JoinMediaImageNotEditable
        {
            get { return ChbJoin.Checked; }
            set { ChbJoin.Checked = value; }
        }

        public bool ChkPrintColorEdition
        {
            get { return ChkPrintColor.Checked; }
            set { ChkPrintColor.Checked = value; }
        }

        public void ResetControl()
        {
            ChbJoin.Checked = false;
            ChkPrintColor.Checked =true;
            RbtExportType.SelectedIndex = 0;
            ViewState["idExports"] = null;
            ViewState["OPT_ExportModel"] = null;
        }

        protected void RbtExportType_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            ResetControl();
            this.Visible = false;
        }

        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
           // The stored model is read first because ResetControl clears it. It is written back
           // afterward, so only the chosen export model outlasts the reset.
           object exportModel = ViewState["OPT_ExportModel"];
           if (RbtExportType.SelectedItem != null)
               exportModel = RbtExportType.SelectedItem.Text;
           this.Visible = false;
           ResetControl();
           ViewState["OPT_ExportModel"] = exportModel;
        }
    }
}
