namespace Modules.Editions.Controls
{
    using BLL;
    using Objects.Commun;
    using Objects.Editions;
    using System;
    using System.Collections.Generic;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;

    /// <summary>
    /// This pop-up control lets the user choose an export format and passes the session-held file
    /// name, title and filter labels on to EditionManager.
    /// </summary>
    public partial class Modules_Editions_Controls_ExportOption : UserControl
    {
        #region Controls

        protected Anthem.Label LblExportType;
        protected Anthem.RadioButtonList RbtExportType;
        protected Anthem.CheckBox ChbJoin;
        protected Anthem.CheckBox ChkPrintColor;
        protected Anthem.ImageButton ImgBtnValidate;
        protected Anthem.ImageButton ImgBtnCancel;
        #endregion

        #region Properties

        /// <summary>
        /// Gets or sets the Fichier ref of the export.
        /// </summary>
        public string FileName
        {
            // Every property below stores its value in the session, so the values carry across
            // postbacks and pop-up requests. A missing key reads back as an empty string.
            get
            {
                return (Session["Export_FileName"] != null ? Session["Export_FileName"].ToString() : "");
            }
            set
            {
                this.Session["Export_FileName"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the FilterLabel of the export.
        /// </summary>
        public string FilterLabel
        {
            get
            {
                return (Session["Export_FilterLabel"] != null ? Session["Export_FilterLabel"].ToString() : "");
            }
            set
            {
                this.Session["Export_FilterLabel"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the FilterLabel of the export in pdf.
        /// </summary>
        public string FilterLabelPdf
        {
            get
            {
                return (Session["Export_FilterLabelPdf"] != null ? Session["Export_FilterLabelPdf"].ToString() : "");
            }
            set
            {
                this.Session["Export_FilterLabelPdf"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the Title of the export.
        /// </summary>
        public string Title
        {
            get
            {
                return (Session["Export_Title"] != null ? Session["Export_Title"].ToString() : "");
            }
            set
            {
                this.Session["Export_Title"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the Coche value of the export.
        /// </summary>
        public string Coche
        {
            get
            {
                return (Session["Export_Coche"] != null ? Session["Export_Coche"].ToString() : "");
            }
            set
            {
                this.Session["Export_Coche"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the mode of the export.
        /// </summary>
        public string Mode
        {
            get
            {
                return (Session["Export_Mode"] != null ? Session["Export_Mode"].ToString() : "");
            }
            set
            {
                this.Session["Export_Mode"] = value;
            }
        }
        #endregion

        #region EventHandlers

        /// <summary>
        /// Called when [page_ load].
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!this.Page.IsPostBack)
            {
                // Mode is cleared first, so a value left from an earlier export in the same
                // session does not survive when the query string has no Mode.
                Mode = "";

                if (Request.QueryString["Coche"] != null)
                    this.Coche = Request.QueryString["Coche"].ToString();

                if (Request.QueryString["Mode"] != null)
                {
                    this.Mode = Request.QueryString["Mode"].ToString();
                }

                this.ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnValidate;
                this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
                this.ChkPrintColor.Text = Resources.Commun.LblLblPrintColor;
                this.LblExportType.Text = Resources.Commun.LblExportType;

                Commun.AddSurvol(this.ImgBtnValidate);
                Commun.AddSurvol(this.ImgBtnCancel);

                this.FillRadionButton(this.RbtExportType, this.ChbJoin);

                // The page assumes the caller has already put FileName, FilterLabel,
                // FilterLabelPdf and Title into the session. If any of these keys is missing,
                // ToString throws a NullReferenceException on first load.
                this.FileName = Session["FileName"].ToString();
                this.FilterLabel = Session["FilterLabel"].ToString();
                this.FilterLabelPdf = Session["FilterLabelPdf"].ToString();
                this.Title = Session["Title"].ToString();
                // The title is copied into Commun.title so that the exporters can read it later.
                Commun.title = this.Title;
            }

            // Runs on every request, postbacks included, because the pre-callback script is not
            // kept between requests. It disables Cancel on the client while the export callback is
            // running, so the window cannot be closed halfway through an export.
            ImgBtnValidate.PreCallBackFunction = "document.getElementById('" + ImgBtnCancel.ClientID + "').disabled=true";
        }

        /// <summary>
        /// Fills the radio button list with the export types.
        /// </summary>
        /// <param name="rbtnExport">The export type list.</param>
        /// <param name="chkExport">The join check box.</param>
        public void FillRadionButton(RadioButtonList rbtnExport, CheckBox chkExport)
        {
            rbtnExport.Items.Clear();
            rbtnExport.Items.Add(new ListItem(Resources.Commun.ImgBtnExcelNative, "EXCEL"));
            rbtnExport.Items.Add(new ListItem(Resources.Commun.ImgBtnWord, "WORD"));
            rbtnExport.Items.Add(new ListItem(Resources.Commun.LblAcrobatReader, "PDF"));
            rbtnExport.Items.Add(new ListItem(Resources.Commun.LblCrystalReport, "CRYSTALREPORT"));
            rbtnExport.Items.Add(new ListItem(Resources.Commun.ImgBtnPrint, "PRINT"));
            chkExport.Text = Resources.Messages.BtnJoin;

            // Index 4 is the last item added, "PRINT", so Print is the default choice. This
            // depends on the order of the Add calls above.
            rbtnExport.Items[4].Selected = true;
        }

        protected void RbtExportType_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The attachments option does not apply to Crystal Reports, so the check box is
            // disabled for it. If it was already ticked, its Checked value is still passed on at
            // validation.
            if (this.RbtExportType.SelectedValue == "CRYSTALREPORT")
                this.ChbJoin.Enabled = false;
            else
                this.ChbJoin.Enabled = true;
        }

        /// <summary>
        /// Handles the Click event of the btnValidate control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
            switch (this.RbtExportType.SelectedValue)
            {
                case "EXCEL":
                    // FileName is stored in the session, so the extension is added to the stored
                    // value itself. A second validation in the same session would give, for
                    // example, "report.xls.xls".
                    FileName += ".xls";

                    Commun.filter = FilterLabel;
                    // The data and filter lists are read from the session under fixed keys. If a
                    // list is missing, a null is passed on instead of an exception being thrown
                    // here.
                    EditionManager.ExportToExcel((List<EditionData>)HttpContext.Current.Session["LstEditionData"], (List<EditionFilter>)HttpContext.Current.Session["LstEditionFilter"], FileName, this.ChbJoin.Checked);
                    break;

                case "WORD":
                    FileName += ".doc";

                    Commun.filter = FilterLabel;
                    EditionManager.ExportReport(ChbJoin.Checked, FileName, "WORD", ChkPrintColor.Checked);
                    break;

                case "PDF":
                    FileName += ".pdf";

                    Commun.filter = FilterLabel;
                    EditionManager.ExportReport(ChbJoin.Checked, FileName, "PDF", ChkPrintColor.Checked);
                    break;

                case "CRYSTALREPORT":
                    // No extension is added here, and Commun.filter is not set either, so whatever
                    // filter an earlier export left behind stays in place.
                    EditionManager.ExportReport(ChbJoin.Checked, this.FileName, "RPT", ChkPrintColor.Checked);
                    break;

                case "PRINT":
                    // Print produces the same PDF export as the PDF option. Only the label the
                    // user picked is different.
                    FileName += ".pdf";

                    Commun.filter = FilterLabel;
                    EditionManager.ExportReport(ChbJoin.Checked, FileName, "PDF", ChkPrintColor.Checked);
                    break;
            }

            // The popup window closes after any export choice, including a selected value that
            // matches no case.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnCancel control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }
        #endregion

        #region Accessors

        /// <summary>
        /// Gets the profile.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get
            {
                // Casts to the profile type generated for the site. The cast fails if profiles are
                // not set up.
                return (ProfileCommon)this.Context.Profile;
            }
        }

        /// <summary>
        /// Gets the application instance.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }
        #endregion
    }
}
