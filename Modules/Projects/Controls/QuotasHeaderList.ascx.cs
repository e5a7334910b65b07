/*
 * Shows one project's quota header rows in a paged, filterable and sortable grid, and exports the
 * selected row with its detail rows through a Crystal Reports document. Nearly all state is kept
 * in Session: the full list loaded for the project, the filtered and sorted view bound to the
 * grid, the current row and page indexes, the sort object, and the export choices. Reloading
 * follows a fixed chain: InitializeSessionQuotasHeaderList fetches the full list,
 * FilterGridViewQuotasHeader narrows it and SortData orders it, then FillGridViewQuotasHeader
 * binds, finds the previously selected row again and reselects it. The control is both a web-part
 * connection provider (it hands out itself) and a consumer of a project code, and a new code
 * starts that chain. Export works in two steps: the export button stores the selection and an
 * Export delegate in the session Message object and opens an option window, and Export builds the
 * report and opens a viewer or a written file.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Web.Configuration;
using System.Web.Profile;

using Anthem;
using AnthemExtensions;
using CrystalDecisions.CrystalReports.Engine;

using Objects.Projects;
using Objects.Commun;
using Objects.Users;
using Objects.Messages;
using BLL;
using ASP;
using CrystalDecisions.Shared;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_QuotasHeaderList : System.Web.UI.UserControl, IPartageQuotasCode
    {
        /// <summary>
        /// Typed access to the user profile, which supplies Theme for row styling and report
        /// colours and Culture for data and label lookups.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Controls wired from the markup; GVQuotasHeader is the grid every method binds, and
        /// LblStatus and LblNbrItem show the page and item position.
        /// </summary>
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        protected Anthem.Label LblDayNumberForQuotas;
        protected Anthem.Label LblDataDayNumberForQuotas;
        protected Anthem.Panel PnlMenuQuotasHeader;
        protected Anthem.ImageButton ImgBtnExport;
        protected AnthemExtensions.FilterTextBox TxtFilterDoctor;
        protected Anthem.ImageButton ImgBtnFilter0;
        protected AnthemExtensions.FilterTextBox TxtFilterLivredQte;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterOffredQte;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterDisponibleQte;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterNeededNearQte;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterNeededQte;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected Anthem.Panel PnllFilter;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected AnthemExtensions.GridView GVQuotasHeader;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        #region Declaration

        /// <summary>
        /// Filtered and sorted rows bound to the grid; every row and page index in this control
        /// points into this list. On first read the getter stores an empty list in Session, so
        /// callers never get null.
        /// </summary>
        public List<Objects.Projects.QuotasHeader> CurrentViewList
        {
            get
            {
                if (Session["QuotasHeaderCurrentViewList"] != null)
                {
                    return (List<Objects.Projects.QuotasHeader>)Session["QuotasHeaderCurrentViewList"];
                }
                else
                {
                    Session["QuotasHeaderCurrentViewList"] = new List<Objects.Projects.QuotasHeader>();
                    return (List<Objects.Projects.QuotasHeader>)Session["QuotasHeaderCurrentViewList"];
                }
            }
            set { Session["QuotasHeaderCurrentViewList"] = value; }
        }

        /// <summary>
        /// Name of the selected row, taken from the grid's data key. It is empty when unset and
        /// fills the "#1" slot of the delete confirmation.
        /// </summary>
        public string InterveningName
        {
            get
            {
                if (Session["C_InterveningName"] != null)
                {
                    return Session["C_InterveningName"].ToString();
                }
                else return "";
            }
            set { Session["C_InterveningName"] = value; }
        }

        /// <summary>
        /// False unless Session holds true; InitializeGlobalisation resets it on every call.
        /// </summary>
        public bool IsAuthorized
        {
            get { return (Session["C_IsAuthorized"] != null && (bool)Session["C_IsAuthorized"]); }
            set { Session["C_IsAuthorized"] = value; }
        }

        /// <summary>
        /// Report document kept in Session. The getter creates and stores a new ReportDocument
        /// whenever the entry is null, so assigning null and reading again yields a fresh empty
        /// document.
        /// </summary>
        public ReportDocument Etat
        {
            get
            {
                if (Session["C_Etat"] != null)
                {
                    return (ReportDocument)Session["C_Etat"];
                }
                else
                {
                    Session["C_Etat"] = new ReportDocument();
                    return (ReportDocument)Session["C_Etat"];
                }
            }
            set { Session["C_Etat"] = value; }
        }

        /// <summary>
        /// Code of the project whose quotas are listed; empty string when unset. Consommation
        /// compares it to detect a new project, and PrdicateKey uses it to find the selected row
        /// again.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["QuotaHeaderSelectedProjectKey"] != null)
                {
                    return Session["QuotaHeaderSelectedProjectKey"].ToString();
                }

                else return "";
            }
            set { Session["QuotaHeaderSelectedProjectKey"] = value; }
        }

        /// <summary>
        /// Key of the selected row. Together with ProjectCode it lets SetNewIndexs find the same
        /// row after a sort or filter moves it.
        /// </summary>
        public string InterveningKey
        {
            get
            {
                if (Session["QuotaHeaderSelectedInterveningKey"] != null)
                {
                    return Session["QuotaHeaderSelectedInterveningKey"].ToString();
                }

                else return "";
            }
            set { Session["QuotaHeaderSelectedInterveningKey"] = value; }
        }

        #endregion

        #region Event

        /// <summary>
        /// Provider end of the "FournisseurConsommateur" connection; it returns the control itself,
        /// so consumers read its properties through IPartageQuotasCode.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageQuotasCode PartageQuotasCode()
        {
            return this;
        }

        /// <summary>
        /// Consumer end of the connection: it reloads when the project code changes or when
        /// Session["IsFormGenerated"] is true; the unboxing cast requires that entry to exist.
        /// InitializeGlobalisation runs before IsUpdatedProject, so the authorization flag that
        /// call reads has just been recomputed.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageProjectCode c)
        {
            if ((this.ProjectCode != c.ProjectCode) || (bool)Session["IsFormGenerated"])
            {
                ProjectCode = c.ProjectCode;
                InitializeSessionQuotasHeaderList();
                FilterGridViewQuotasHeader();
                InitializeGlobalisation();
                Commun.IsUpdatedProject(IsAuthorized, this.ProjectCode, GVQuotasHeader, 0, -1, -1, PnlMenuQuotasHeader, null, null, null);
            }
        }

        /// <summary>
        /// Hover effects are attached on every request, while the grid is built only on the first
        /// load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            if (!IsPostBack)
            {
                // Page size comes from parameter Code "03" and must be set before
                // FilterGridViewQuotasHeader, because SetNewIndexs divides by PageSize; a zero
                // value would fail there.
                GVQuotasHeader.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                // Runs before the list is loaded, so header texts and IsAuthorized are ready for
                // binding and for IsUpdatedProject.
                InitializeGlobalisation();
                InitializeSessionQuotasHeaderList();
                FilterGridViewQuotasHeader();
                Commun.IsUpdatedProject(IsAuthorized, this.ProjectCode, GVQuotasHeader, 0, -1, -1, PnlMenuQuotasHeader, null, null, null);
            }

        }

        /// <summary>
        /// Handles the delete image button. e.X and e.Y are click coordinates inside the image, and
        /// only clicks in its top-left 15x15 pixels go on.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton myButton = (Anthem.ImageButton)sender;
            if ((e.X < 15) && (e.Y < 15))
            {
                if (myButton != null)
                {
                    // Selecting the row first sets InterveningName for the message and
                    // Session["QuotasHeaderCurrentIndex"], which DeleteQuotasHeader uses to pick
                    // the row to delete.
                    this.InitializeSessionQuotasHeader(Convert.ToInt32(myButton.CommandArgument));
                    BLL.Delegate def = new BLL.Delegate(DeleteQuotasHeader);
                    // Nothing is deleted here; DeleteQuotasHeader is handed to
                    // MessageManager.Confirm as the delegate to run.
                    MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", InterveningName), def);
                }
            }
        }

        protected void GVQuotasHeader_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Columns 0 and 1 get the edit and delete tooltips.
            Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// The direction toggles no matter which column was clicked. If column A is ascending and
        /// column B is clicked, B is sorted descending. The cast requires
        /// Session["QuotasHeaderFilter"] to hold a QuotasHeader.
        /// </summary>
        protected void GVQuotasHeader_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((QuotasHeader)Session["QuotasHeaderFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((QuotasHeader)Session["QuotasHeaderFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((QuotasHeader)Session["QuotasHeaderFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }

            ((QuotasHeader)Session["QuotasHeaderFilter"]).SortColumn = e.SortExpression;
            SortData();
            BindData();
            // After sorting, the selected row's new position is looked up by key so the same
            // record stays selected, even on another page.
            this.SetNewIndexs();
            InitializeSessionQuotasHeader((int)Session["QuotasHeaderCurrentIndex"]);
        }

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            this.FilterGridViewQuotasHeader();
        }

        /// <summary>
        /// Prepares the export of the current row. Session["QuotasHeaderSelected"] is emptied first
        /// so exactly one header reaches the report; an empty view leaves it empty and nothing is
        /// opened.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            ((List<QuotasHeader>)HttpContext.Current.Session["QuotasHeaderSelected"]).Clear();
            if (this.CurrentViewList.Count != 0)
            {
                // Called for its effect: it refills Session["DataSetExcel"], which the EXCELNATIF
                // branch of Export reads.
                ConvertQuotasListToTable();
                ((List<QuotasHeader>)HttpContext.Current.Session["QuotasHeaderSelected"]).Add(this.CurrentViewList[Commun.GetIndex(GVQuotasHeader, (int)Session["QuotasHeaderCurrentIndex"])]);
                BLL.Delegate def = new BLL.Delegate(this.Export);
                this.OptionSheet(def);
            }
        }

        /// <summary>
        /// Builds a table named by the grid's localized header texts for columns 1 to 6, so
        /// InitializeGlobalisation must have set them. It holds one row per item in the whole
        /// filtered view, not only the selected row. The result replaces every table in the session
        /// DataSet, which must already exist.
        /// </summary>
        private DataSet ConvertQuotasListToTable()
        {
            DataTable aTable = new DataTable();
            aTable.Columns.Clear();

            if (!aTable.Columns.Contains(this.GVQuotasHeader.Columns[1].HeaderText))
            {
                aTable.Columns.Add(this.GVQuotasHeader.Columns[1].HeaderText, typeof(string));
            }

            if (!aTable.Columns.Contains(this.GVQuotasHeader.Columns[2].HeaderText))
            {
                aTable.Columns.Add(this.GVQuotasHeader.Columns[2].HeaderText, typeof(int));
            }

            if (!aTable.Columns.Contains(this.GVQuotasHeader.Columns[3].HeaderText))
            {
                aTable.Columns.Add(this.GVQuotasHeader.Columns[3].HeaderText, typeof(int));
            }

            if (!aTable.Columns.Contains(this.GVQuotasHeader.Columns[4].HeaderText))
            {
                aTable.Columns.Add(this.GVQuotasHeader.Columns[4].HeaderText, typeof(int));
            }

            if (!aTable.Columns.Contains(this.GVQuotasHeader.Columns[5].HeaderText))
            {
                aTable.Columns.Add(this.GVQuotasHeader.Columns[5].HeaderText, typeof(int));
            }

            if (!aTable.Columns.Contains(this.GVQuotasHeader.Columns[6].HeaderText))
            {
                aTable.Columns.Add(this.GVQuotasHeader.Columns[6].HeaderText, typeof(int));
            }

            DataRow dr;

            foreach (Objects.Projects.QuotasHeader qh in this.CurrentViewList)
            {
                dr = aTable.NewRow();

                dr[0] = qh.InterveningName;
                dr[1] = qh.LivredQuantity.ToString();
                dr[2] = qh.OfferedQuantity.ToString();
                dr[3] = qh.DisponibleQuantity.ToString();
                dr[4] = qh.NeededNearQuantity.ToString();
                dr[5] = qh.NeededQuantity.ToString();

                aTable.Rows.Add(dr);
            }

            ((DataSet)Session["DataSetExcel"]).Tables.Clear();
            ((DataSet)Session["DataSetExcel"]).Tables.Add(aTable);

            return (DataSet)Session["DataSetExcel"];
        }     

        /// <summary>
        /// Stores the delegate on the session Message object with type "FUNCTION" and opens a small
        /// option window in Quotas mode under the site path. With an empty view an alert is shown
        /// instead.
        /// </summary>
        public void OptionSheet(BLL.Delegate function)
        {
            ((Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";
            if (this.CurrentViewList.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ExportEventSheetOption.aspx?Mode=Quotas','Option','left=300,top=150,width=350,height=215,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Applies the chosen colour mode, loads the report, then either opens the Crystal viewer
        /// page or writes a file under Upload/Temp and opens it. It reads SelectedIsColor,
        /// SelectedExportType and SelectedIsJoin from Session, and the unboxing casts require these
        /// to be set.
        /// </summary>
        public void Export()
        {
            foreach (QuotasHeader qh in (List<QuotasHeader>)HttpContext.Current.Session["QuotasHeaderSelected"])
            {
                // Without colour every header gets the "WHITE" theme; with colour it gets the
                // profile theme.
                if ((bool)Session["SelectedIsColor"] != true)
                {
                    qh.Theme = "WHITE";
                }
                else
                {
                    qh.Theme = Profile.Theme;
                }
            }

            foreach (QuotasDetail qd in (List<QuotasDetail>)HttpContext.Current.Session["QuotasDetailCurrentViewList"])
            {
                if ((bool)Session["SelectedIsColor"] != true)
                {
                    qd.Theme = "WHITE";
                }
                else
                {
                    qd.Theme = Profile.Theme;
                }
            }

            // The report must be loaded after the themes are set, because the selected headers are
            // its data source.
            this.FillFicheDataSource();
            if ((Session["SelectedExportType"].ToString() == "CRYSTALREPORT"))
            {
                // For CRYSTALREPORT no file is written; the viewer page is opened instead.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportQuotas.aspx\",'Export','left=0,top=0,width=1000,height=700,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');"));
            }
            else
            {
                // The extension follows the export type; other types get none. Example: user "u1"
                // and page title "Projets : Quotas" give "u1_Quotas", then "u1_Quotas.pdf" for
                // PDF, before CreateNameFile applies its own changes.
                string name = this.GetFileName();

                switch ((Session["SelectedExportType"].ToString()))
                {
                    case "EXCEL":
                    case "EXCELNATIF":
                        name = name + ".xls";
                        break;
                    case "WORD":
                        name = name + ".doc";
                        break;
                    case "PDF":
                    case "PRINT":
                        name = name + ".pdf";
                        break;
                }
                name = Commun.CreateNameFile(name);

                // Virtual path for the browser; MapPath turns it into the disk path the Crystal
                // export writes to.
                string strFileName = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Temp/" + name;
                string strPathName = System.Web.HttpContext.Current.Server.MapPath(strFileName);

                try
                {
                    ExportOptions CrystalReportExportOptions1;
                    DiskFileDestinationOptions DiskOpts = new DiskFileDestinationOptions();

                    // The options object belongs to the loaded report, so the settings made below
                    // take effect in Etat.Export.
                    CrystalReportExportOptions1 = this.Etat.ExportOptions;

                    switch ((Session["SelectedExportType"].ToString()))
                    {
                        case "EXCEL":
                            CrystalReportExportOptions1.ExportFormatType = ExportFormatType.Excel;
                            break;

                        case "WORD":
                            CrystalReportExportOptions1.ExportFormatType = ExportFormatType.WordForWindows;
                            break;

                        case "PDF":
                            CrystalReportExportOptions1.ExportFormatType = ExportFormatType.PortableDocFormat;
                            break;

                        case "PRINT":
                            CrystalReportExportOptions1.ExportFormatType = ExportFormatType.PortableDocFormat;
                            break;

                        // EXCELNATIF writes the workbook through EditionManager from the
                        // DataSetExcel data and leaves the Crystal format type as loaded; the
                        // lines after the switch still run for this type.
                        case "EXCELNATIF":
                            EditionManager.ExportToExcel((DataSet)Session["DataSetExcel"], name, (bool)Session["SelectedIsJoin"]);
                            break;
                    }

                    CrystalReportExportOptions1.ExportDestinationType = ExportDestinationType.DiskFile;
                    DiskOpts.DiskFileName = strPathName;
                    CrystalReportExportOptions1.DestinationOptions = DiskOpts;

                    Etat.Export();

                    if (Session["SelectedExportType"].ToString() != "CRYSTALREPORT")
                    {
                        // Without the join option the file opens in a new window. With it, a tiny
                        // window placed far off-screen opens JoinMail.aspx with the file name.
                        if (!(bool)Session["SelectedIsJoin"])
                        {
                            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.open (\"" + strFileName + " \",'Excel','left=0,top=0,width=1000,height=700,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');"));
                        }
                        else
                        {
                            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.open(\"/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/JoinMail.aspx?FileName=" + name + "\",'JoinMail','left=10000,top=10000,width=10,height=10,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                        }
                    }
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// InitializeSessionQuotasHeader sets the selection, stores the index and rebinds, so the
        /// grid's own selection change need not be applied here.
        /// </summary>
        protected void GVQuotasHeader_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            this.InitializeSessionQuotasHeader(e.NewSelectedIndex);
        }

        /// <summary>
        /// Moves back one page, but not past page 0.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["QuotasHeaderCurrentPageIndex"] != 0)
            {
                Session["QuotasHeaderCurrentPageIndex"] = (int)Session["QuotasHeaderCurrentPageIndex"] - 1;
                this.FillPageGrid();
            }
        }

        /// <summary>
        /// Moves forward one page unless already on the last page, using the PageCount from the
        /// latest bind.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["QuotasHeaderCurrentPageIndex"] != GVQuotasHeader.PageCount - 1)
            {
                Session["QuotasHeaderCurrentPageIndex"] = (int)Session["QuotasHeaderCurrentPageIndex"] + 1;
                this.FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["QuotasHeaderCurrentPageIndex"] = 0;
            this.FillPageGrid();
        }

        /// <summary>
        /// Moves the selection up one row within the current page only; it does nothing on the
        /// first row or with no selection.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (GVQuotasHeader.SelectedIndex != 0 && GVQuotasHeader.SelectedIndex != -1)
            {
                InitializeSessionQuotasHeader(GVQuotasHeader.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// Moves the selection down one row within the page. With no selection (-1) and rows
        /// present it selects row 0, and with an empty page (-1 == 0 - 1) it does nothing.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (GVQuotasHeader.SelectedIndex != GVQuotasHeader.Rows.Count - 1)
            {
                InitializeSessionQuotasHeader(GVQuotasHeader.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Jumps to the last page, then FillPageGrid selects its first row.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["QuotasHeaderCurrentPageIndex"] != GVQuotasHeader.PageCount - 1)
            {
                Session["QuotasHeaderCurrentPageIndex"] = GVQuotasHeader.PageCount - 1;
                this.FillPageGrid();
            }
        }

        #endregion

        #region methode
        /// <summary>
        /// Calls Commun.AddSurvol on each filter, navigation and export button; Page_Load runs it
        /// on every request, postbacks included.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnFilter0);
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter5);

            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Sets tooltips, the day-count label and the grid header texts from resources, then
        /// derives authorization.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            // "#period" is replaced by the value of parameter Code "10".
            LblDayNumberForQuotas.Text = Resources.Projects.LblDayNumberForQuotas.Replace("#period", CommunManager.ParametersGet("Code", "10").Value);

            GVQuotasHeader.Columns[1].HeaderText = Resources.Projects.LblDoctor;
            GVQuotasHeader.Columns[2].HeaderText = Resources.Projects.LblLivredQte;
            GVQuotasHeader.Columns[3].HeaderText = Resources.Projects.LblOffredQte;
            GVQuotasHeader.Columns[4].HeaderText = Resources.Projects.LblDisponibleQte;
            GVQuotasHeader.Columns[5].HeaderText = Resources.Projects.LblNeadedNearQuantity;
            GVQuotasHeader.Columns[6].HeaderText = Resources.Projects.LblNeededQte;

            // Column 0 stays hidden and IsAuthorized stays false unless the user's treatment list
            // for PLANIFICATIONTASKTREAT contains an "UPDATE" entry.
            GVQuotasHeader.Columns[0].Visible = false;

            // authorization
            IsAuthorized = false;
            List<TreatmentAuthorization> UserTreatmentList = new List<TreatmentAuthorization>();
            UserTreatmentList = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.PLANIFICATIONTASKTREAT, Profile.Culture);

            foreach (TreatmentAuthorization ta in UserTreatmentList)
            {
                switch (ta.AuthorizationCode)
                {
                    case "UPDATE":
                        GVQuotasHeader.Columns[0].Visible = true;
                        IsAuthorized = true;
                        break;
                }
            }
        }

        /// <summary>
        /// Selects a row by its index within the current page and applies the stored page. An index
        /// not below the current row count falls back to 0: with 10 rows, 12 becomes 0. Negative
        /// values are not adjusted.
        /// </summary>
        private void InitializeSessionQuotasHeader(int value)
        {
            if (value >= GVQuotasHeader.Rows.Count)
            {
                value = 0;
            }

            GVQuotasHeader.SelectedIndex = value;
            Session["QuotasHeaderCurrentIndex"] = value;

            // A stored page index that is still valid is applied. Otherwise the stored value is
            // brought back to the grid's own page, for example after filtering shrinks the list.
            if ((int)Session["QuotasHeaderCurrentPageIndex"] < GVQuotasHeader.PageCount)
            {
                GVQuotasHeader.PageIndex = (int)Session["QuotasHeaderCurrentPageIndex"];
            }
            else
            {
                Session["QuotasHeaderCurrentPageIndex"] = GVQuotasHeader.PageIndex;
            }

            // Binding before reading SelectedDataKey makes the new page and selection take effect;
            // the grid's data keys must include InterveningName and InterveningKey.
            this.BindData();

            if (GVQuotasHeader.SelectedDataKey != null)
            {
                this.InterveningName = GVQuotasHeader.SelectedDataKey["InterveningName"].ToString();
                this.InterveningKey = GVQuotasHeader.SelectedDataKey["InterveningKey"].ToString();
            }
            else
            {
                this.InterveningKey = "";
                this.InterveningName = "";
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Full unfiltered list for the project and culture; filtering always starts from this
        /// copy.
        /// </summary>
        private void InitializeSessionQuotasHeaderList()
        {
            Session["QuotasHeaderList"] = ProjectManager.QuotasHeaderList("ProjectCode", this.ProjectCode, Profile.Culture);
        }

        /// <summary>
        /// Binds the current view; UpdateAfterCallBack makes Anthem re-render the grid in the
        /// callback response.
        /// </summary>
        public void BindData()
        {
            GVQuotasHeader.DataSource = CurrentViewList;
            GVQuotasHeader.DataBind();
            GVQuotasHeader.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Binding first makes PageCount reflect the new view. SetNewIndexs then finds the
        /// previously selected key, and the reselect binds again on the right page.
        /// </summary>
        public void FillGridViewQuotasHeader()
        {
            this.BindData();
            this.SetNewIndexs();
            this.InitializeSessionQuotasHeader((int)Session["QuotasHeaderCurrentIndex"]);
            Commun.ShowScroll(GVQuotasHeader, Unit.Pixel(974), PnllFilter, TxtFilterDoctor, Unit.Pixel(375), 6);
            FillLblCurrentItem();
        }

        /// <summary>
        /// Runs as the confirmation delegate. GetIndex maps the stored index within the page to a
        /// position in the view, and the count check skips the delete when that position is out of
        /// range.
        /// </summary>
        private void DeleteQuotasHeader()
        {
            QuotasHeader qh = new QuotasHeader();

            int index = Commun.GetIndex(GVQuotasHeader, ((int)Session["QuotasHeaderCurrentIndex"]));

            if (CurrentViewList.Count > index)
            {
                qh = CurrentViewList[index];
                ProjectManager.QuotasHeaderDelete("InterveningKey", qh.ProjectCode, qh.InterveningKey);
                this.InitializeSessionQuotasHeaderList();

                // The deleted key can no longer be found, so SetNewIndexs during the refilter
                // keeps these values. Stepping back one row leaves the selection on the preceding
                // record, for example 3 becomes 2. Index 0 stays 0.
                if ((int)Session["QuotasHeaderCurrentIndex"] > 0)
                {
                    Session["QuotasHeaderCurrentIndex"] = (int)Session["QuotasHeaderCurrentIndex"] - 1;
                }
                this.FilterGridViewQuotasHeader();
            }
        }

        /// <summary>
        /// Clears the user's temporary files before naming a new one. The name is the user name,
        /// "_", then the page title from two characters after its last ':'.
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(this.Page.User.Identity.Name);
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Physical path of the report template under the site path.
        /// </summary>
        private string GetPath()
        {
            return System.Web.HttpContext.Current.Server.MapPath("/" + HttpContext.Current.Session["SitePath"].ToString() + "/Reports/Projects/QuotasHeaderList.rpt");
        }

        /// <summary>
        /// Report title: the SIMEDITION reference label for key QUOTAMANAGEMENTTREAT + "01" in the
        /// profile culture.
        /// </summary>
        private string GetTitle()
        {
            string keycode = Commun.QUOTAMANAGEMENTTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", keycode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Writes localized captions into named text objects of the loaded report and of its
        /// QuotasDetailsList subreport, so it must run after Load. A missing object is skipped, and
        /// an exception ends the method silently.
        /// </summary>
        private void FillFilters()
        {
            try
            {
                TextObject myText = null;
                myText = (TextObject)Etat.ReportDefinition.ReportObjects["TitlePage"];
                if (myText != null)
                {
                    myText.Text = GetTitle();
                }
                myText = (TextObject)Etat.ReportDefinition.ReportObjects["FieldName1"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblDoctor;
                }
                myText = (TextObject)Etat.ReportDefinition.ReportObjects["FieldName2"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblLivredQte;
                }
                myText = (TextObject)Etat.ReportDefinition.ReportObjects["FieldName3"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblOffredQte;
                }
                myText = (TextObject)Etat.ReportDefinition.ReportObjects["FieldName4"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblDisponibleQte;
                }
                myText = (TextObject)Etat.ReportDefinition.ReportObjects["FieldName5"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblNeadedNearQuantity;
                }
                myText = (TextObject)Etat.ReportDefinition.ReportObjects["FieldName6"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblNeededQte;
                }
                myText = (TextObject)Etat.Subreports["QuotasDetailsList"].ReportDefinition.ReportObjects["FieldName1"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblLivredDate;
                }
                myText = (TextObject)Etat.Subreports["QuotasDetailsList"].ReportDefinition.ReportObjects["FieldName2"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblQte;
                }
                myText = (TextObject)Etat.Subreports["QuotasDetailsList"].ReportDefinition.ReportObjects["FieldName3"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblLivredBy;
                }
                myText = (TextObject)Etat.Subreports["QuotasDetailsList"].ReportDefinition.ReportObjects["FieldName4"];
                if (myText != null)
                {
                    myText.Text = Resources.Projects.LblLivredIn;
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Closes and disposes the previous report before loading a fresh one from the template.
        /// </summary>
        private void FillFicheDataSource()
        {

            if (Etat != null)
            {
                Etat.Close();
                Etat.Dispose();
                // Assigning null clears the Session entry, so the next read of Etat returns a
                // newly created document; the following null check therefore finds a document
                // already present.
                Etat = null;
            }
            if (Etat == null)
            {
                Etat = new ReportDocument();
            }
            Etat.Load(GetPath());            
            // The main report gets the selected headers, which the export button sets to one row,
            // and the first subreport gets the detail list from Session.
            Etat.SetDataSource((List<QuotasHeader>)Session["QuotasHeaderSelected"]);
            Etat.Subreports[0].SetDataSource((List<QuotasDetail>)Session["QuotasDetailList"]);

            FillFilters();

            Session["QuotasHeader"] = Etat;
        }

        #endregion

        #region Filters

        /// <summary>
        /// Keeps a row only when none of the six checks returns true; any true result from
        /// Commun.IsEquals or Commun.IsEqualsNumber drops the row.
        /// </summary>
        private bool PrdicateFilter(QuotasHeader obj)
        {
            if (Commun.IsEquals(TxtFilterDoctor, obj.InterveningName))
            {
                return false;
            }
            if (Commun.IsEqualsNumber(TxtFilterLivredQte, obj.LivredQuantity.ToString()))
            {
                return false;
            }
            if (Commun.IsEqualsNumber(TxtFilterOffredQte, obj.OfferedQuantity.ToString()))
            {
                return false;
            }
            if (Commun.IsEqualsNumber(TxtFilterDisponibleQte, obj.DisponibleQuantity.ToString()))
            {
                return false;
            }
            if (Commun.IsEqualsNumber(TxtFilterNeededNearQte, obj.NeededNearQuantity.ToString()))
            {
                return false;
            }
            if (Commun.IsEqualsNumber(TxtFilterNeededQte, obj.NeededQuantity.ToString()))
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Filters the full session list rather than the current view, so loosening a filter brings
        /// rows back. Sorting and rebinding follow in that order.
        /// </summary>
        private void FilterGridViewQuotasHeader()
        {
            CurrentViewList = ((List<QuotasHeader>)Session["QuotasHeaderList"]).FindAll(PrdicateFilter);
            this.SortData();
            this.FillGridViewQuotasHeader();

        }

        #endregion

        #region page manager

        /// <summary>
        /// Selects the first row of the page stored in Session, then shows the page as 1-based.
        /// With no rows the zero-based PageIndex is shown: the second of two pages shows "Page : 2
        /// / 2", an empty grid shows "Page : 0 / ...".
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSessionQuotasHeader(0);

            if (GVQuotasHeader.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVQuotasHeader.PageIndex.ToString() + " / " + GVQuotasHeader.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVQuotasHeader.PageIndex + 1).ToString() + " / " + GVQuotasHeader.PageCount.ToString();
            }

            FillLblCurrentItem();
        }

        /// <summary>
        /// Shows the selected item's 1-based position, from GetIndex plus one, against the total
        /// count of the view, or "0 / 0" when the page has no rows. The page label follows the same
        /// rule as in FillPageGrid.
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVQuotasHeader.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + ((Commun.GetIndex(GVQuotasHeader, GVQuotasHeader.SelectedIndex)) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            if (GVQuotasHeader.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVQuotasHeader.PageIndex.ToString() + " / " + GVQuotasHeader.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVQuotasHeader.PageIndex + 1).ToString() + " / " + GVQuotasHeader.PageCount.ToString();
            }

        }

        #endregion

        #region Sort

        /// <summary>
        /// Matches the row whose project code and intervening key equal the stored selection.
        /// </summary>
        private bool PrdicateKey(QuotasHeader obj)
        {
            if (obj.ProjectCode == this.ProjectCode && obj.InterveningKey == this.InterveningKey)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Splits the selected row's position in the view into a page and a row index. With
        /// PageSize 10 and position 23 that is page 2, row 3. When the key is not found, both
        /// session indexes stay unchanged.
        /// </summary>
        public void SetNewIndexs()
        {
            int index = this.CurrentViewList.FindIndex(PrdicateKey);

            if (index != -1)
            {

                Session["QuotasHeaderCurrentIndex"] = (index % GVQuotasHeader.PageSize);
                Session["QuotasHeaderCurrentPageIndex"] = (index / GVQuotasHeader.PageSize);
            }
        }

        /// <summary>
        /// Sorts the view in place with QuotasHeaderCollection, using the direction and column
        /// stored on the session filter object.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new QuotasHeaderCollection(((QuotasHeader)Session["QuotasHeaderFilter"]).SortDirection, ((QuotasHeader)Session["QuotasHeaderFilter"]).SortColumn));
        }

        #endregion
    }
}
