/*
 * Lets the user pick an export format and print options in a popup, then hands the choices back
 * through session state. On first load the mode is read from the query string and kept in session
 * so it survives postbacks, and the format list is built from that mode. Two extra checkboxes
 * appear only for one session-held treatment value. Validating copies each choice into session
 * keys, runs the session Message callback when it is marked as a function, and closes the window;
 * cancelling only closes it.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Messages;
using Objects.Commun;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ExportEventSheetOption : System.Web.UI.UserControl
    {
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        /// <summary>
        /// Backed by a session key so it outlives the page instance; a missing key reads as an
        /// empty string, which FillRadionButton treats like any mode other than "Quotas".
        /// </summary>
        public string Mode
        {
            get
            {
                if (Session["ExportQ_Mode"] != null)
                    return Session["ExportQ_Mode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["ExportQ_Mode"] = value;
            }
        }

        /// <summary>
        /// Page Load
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!Page.IsPostBack)
            {
                if (Request.QueryString["Mode"] != null)
                {
                    Mode = Request.QueryString["Mode"].ToString();
                }
                ChkIsEmpty.Visible = false;
                ChkSaveCopy.Visible = false;
                // Both checkboxes start hidden and are shown only when the session value equals
                // "0405"; any other value leaves them hidden.
                string value = Session["Numtraitement"].ToString();
                switch (value)
                {
                    case "0405":
                        ChkIsEmpty.Visible = true;
                        ChkSaveCopy.Visible = true;
                        break;
                }
                // Must run after Mode is read from the query string, because the first list entry
                // depends on it.
                FillRadionButton(RbtExportType, ChbJoin);
                ChkPrintColor.Text = Resources.Commun.LblLblPrintColor;
                ChkIsEmpty.Text = Resources.Projects.LblEmptySheet;
                ChkSaveCopy.Text = Resources.Projects.LblSaveCopyAsPatientDoc;

                ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnValidate;
                ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

                Commun.AddSurvol(ImgBtnValidate);
                Commun.AddSurvol(ImgBtnCancel);
            }
            // Set on every request, not only the first, so the client script that disables Cancel
            // before the Validate callback is always present.
            ImgBtnValidate.PreCallBackFunction = "document.getElementById('" + ImgBtnCancel.ClientID + "').disabled=true";
        }

        /// <summary>
        /// Remplissage du controle RadioButtonList 
        /// </summary>
        public void FillRadionButton(RadioButtonList rbtnExport, CheckBox chkExport)
        {
            rbtnExport.Items.Clear();
            if (Mode == "Quotas")
            {
                rbtnExport.Items.Add(new ListItem(Resources.Commun.ImgBtnExcelNative, "EXCELNATIF"));
            }
            else
            {
                rbtnExport.Items.Add(new ListItem(Resources.Commun.ImgBtnExcel, "EXCEL"));
            }

            rbtnExport.Items.Add(new ListItem(Resources.Commun.ImgBtnWord, "WORD"));
            rbtnExport.Items.Add(new ListItem(Resources.Commun.LblAcrobatReader, "PDF"));            
            rbtnExport.Items.Add(new ListItem(Resources.Commun.LblCrystalReport, "CRYSTALREPORT"));
            rbtnExport.Items.Add(new ListItem(Resources.Commun.ImgBtnPrint, "PRINT"));
            chkExport.Text = Resources.Messages.BtnJoin;
            // Index 4 is the "PRINT" entry in both modes, because exactly one Excel item comes
            // before Word, PDF and Crystal Report.
            rbtnExport.Items[4].Selected = true;
        }


        protected void RbtExportType_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Joining is switched off for Crystal Report output and switched back on for every
            // other choice.
            if (RbtExportType.SelectedValue == "CRYSTALREPORT")
                ChbJoin.Enabled = false;
            else
                ChbJoin.Enabled = true;
        }

        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
            // The choices are stored in session because the popup closes right afterwards; the
            // Message callback below runs after they are written, so it can read them.
            Session["SelectedExportType"] = RbtExportType.SelectedValue;
            Session["SelectedIsJoin"] = ChbJoin.Checked;
            Session["SelectedIsColor"] = ChkPrintColor.Checked;
            Session["SelectedIsEmpty"] = ChkIsEmpty.Checked;
            Session["SelectedIsSaveCopy"] = ChkSaveCopy.Checked;

            // Precondition: a Message object must already be in session under "Message"; its
            // Function runs only when FunctionType is "FUNCTION".
            if (((Objects.Messages.Message)Session["Message"]).FunctionType == "FUNCTION")
                ((Objects.Messages.Message)Session["Message"]).Function();

            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }


        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }
    }
} 
