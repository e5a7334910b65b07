/*
 * Shows a paged, sortable grid of edition rows (doctor, patient, visit, follow-up date, offered
 * quantity) for the monitor whose ID is in the session, narrowed by six text filters. Every rebind
 * goes through BindSource, which rebuilds the filter command from the boxes, adds an edition type
 * restriction and a monitor-or-submitter restriction, and loads one DataTable ordered by the sort
 * state held in ViewState. The page buttons move GVEdition.PageIndex within bounds, reset edit and
 * selection, and rebind; the filter button also pulls the page back by one when it sat exactly at
 * the old page count, then redraws the navigation. Page_Load clears ViewState on every request
 * that Manager.IsCallBack does not report as a callback, so sort state and the stored edition
 * codes carry over only between callbacks.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.SqlClient;
using System.Globalization;
using System.Web.Mail;
using System.Security.Cryptography;
using System.Threading;
using Anthem;
using System.Data.SqlTypes;

namespace Modules.Editions.Controls
{
  public partial class Modules_Editions_Controls_EchantillonsByDoctor : System.Web.UI.UserControl
    {

        #region "ViewState Properties"
        /// <summary>
        /// Holds the filter command for the current request. Page_Load, the filter button and every rebind
        /// build it again from the six filter boxes.
        /// </summary>
        private SqlCommand _cmdFilter;
        private SqlCommand SQLcmdFilter
        {
            get
            {
                return _cmdFilter;
            }
            set
            {
                _cmdFilter = value;
            }
        }
        /// <summary>
        /// Returns an empty string when nothing is stored. Page_Load writes it from the current
        /// thread culture right after clearing ViewState.
        /// </summary>
        private string Culture
        {
            get
            {
                if (ViewState["Culture"] != null)
                    return (string)(ViewState["Culture"]);
                else
                    return "";
            }
            set
            {
                ViewState["Culture"] = value;
            }
        }
        /// <summary>
        /// The getter parses ViewState directly and throws when the key is missing, so it can be
        /// read only after SetWhereEditionPrint has written it and before a later ViewState clear.
        /// </summary>
        private int EditionValidatePage
        {
            get
            {
                return int.Parse(ViewState["EditionValidatePage"].ToString());
            }
            set
            {
                ViewState["EditionValidatePage"] = value;
            }
        }

        /// <summary>
        /// Same storage rule as EditionValidatePage: SetWhereEditionPrint writes it, and reading it
        /// earlier throws.
        /// </summary>
        private int EditionPrintPage
        {
            get
            {
                return int.Parse(ViewState["EditionPrintPage"].ToString());
            }
            set
            {
                ViewState["EditionPrintPage"] = value;
            }
        }
        /// <summary>
        /// Falls back to the grid's DefaultSortExp until a sort is chosen. GVEdition_Sorting writes
        /// it, BindSource puts it in the ordering text and the header row uses it to place the sort
        /// image.
        /// </summary>
        private string strSortExp
        {
            get
            {
                if (ViewState["strSortExp"] == null)
                    return GVEdition.DefaultSortExp;
                else
                    return (string)(ViewState["strSortExp"]);
            }
            set
            {
                ViewState["strSortExp"] = value; 
            }
        }

        /// <summary>
        /// Falls back to the grid's DefaultSortDir. GVEdition_Sorting only ever stores "ASC" or
        /// "DESC", and the value is joined with a space after strSortExp to form the ordering text.
        /// </summary>
        private string strSortDir
        {
            get
            {
                if (ViewState["strSortDir"] == null)
                    return GVEdition.DefaultSortDir;
                else
                    return (string)(ViewState["strSortDir"]);
            }
            set
            {
                ViewState["strSortDir"] = value;
            }
        }
       
        #endregion

        #region "Page_Load"

        protected void Page_Load(object sender, EventArgs e)
        {

            try
            {
                // During a callback the grid shows the PnlPleaseWait panel while it loads.
                if (Manager.IsCallBack)
                    GVEdition.LoadingPanelID = "PnlPleaseWait";

                // Column names and active flags are set only on the first load. Five boxes get a
                // column here; the project box gets none.
                if (!IsPostBack)
                {

                    TxtFilterDoctor.FilterColumnName = CommonFunctions.TABLE_DOCTOR + ".DoctorName";
                    TxtFilterPatient.FilterColumnName = CommonFunctions.TABLE_PATIENT + ".PatientInformation";
                    TxtFilterVisite.FilterColumnName = CommonFunctions.TABLE_FOLLOWUP + ".FollowupLabel";
                    TxtFilterFollowupDate.FilterColumnName = CommonFunctions.TABLE_FOLLOWUP + ".InitialFollowupDate";
                    TxtFilterCount.FilterColumnName = CommonFunctions.TABLE_EDITION + ".OfferedQuantity";
                    TxtFilterDoctor.FilterActive = true;
                    TxtFilterPatient.FilterActive = true;
                    TxtFilterVisite.FilterActive = true;
                    TxtFilterFollowupDate.FilterActive = true;
                    TxtFilterCount.FilterActive = true;
                }
                if (!Manager.IsCallBack)
                {
                    // The command is kept in a plain field, not in ViewState, so the clear below
                    // does not remove it.
                    this.SQLcmdFilter = CommonFunctions.BuildCmdFromFilter(new string[] { TxtFilterProject.Text,
                                                                                                 TxtFilterDoctor.Text,
                                                                                                 TxtFilterPatient.Text,
                                                                                                 TxtFilterVisite.Text,
                                                                                                 TxtFilterFollowupDate.Text,
                                                                                                 TxtFilterCount.Text});
                 
                        // This wipes every ViewState key written before it, including any sort
                        // state. Culture is written after the clear, so it survives.
                        ViewState.Clear();
                        Culture = Thread.CurrentThread.CurrentCulture.Name;
                       
                        Session.LCID = CultureInfo.CurrentCulture.LCID;

                }

                // A callback shows the next and previous buttons and both page labels whatever
                // earlier requests hid.
                if (Manager.IsCallBack)
                {
                    ImgBtnNextPage.Visible = true;
                    ImgBtnPrevPage.Visible = true;
                    LblTotalCount.Visible = true;
                    LblDataTotalCount.Visible = true;

                }

            }
            catch (Exception ex)
            {

                // Errors are logged to the database named by ConnectionDBMED and not rethrown, so
                // the request carries on.
                Logger.LogErrorMessage("EchantillonsByDoctor", "Page_Load ", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));

            }
        }

        #endregion

        #region "ButtonClick"

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            try
            {
                this.SQLcmdFilter = CommonFunctions.BuildCmdFromFilter(new string[] { TxtFilterProject.Text,
                                                                                                 TxtFilterDoctor.Text,
                                                                                                 TxtFilterPatient.Text,
                                                                                                 TxtFilterVisite.Text,
                                                                                                 TxtFilterFollowupDate.Text,
                                                                                                 TxtFilterCount.Text});
                // Edit mode, selection and the old data source are dropped so no row from the
                // previous result stays selected or in edit.
                GVEdition.EditIndex = -1;
                GVEdition.DataSource = null;
                GVEdition.SelectedIndex = -1;
                GVEdition.HidePagerOnOnePage = false;
                GVEdition.PagerSettings.Visible = false;


                GVEdition.ClearCachedPage();
                // The count check avoids an index error on grids with ten or fewer columns; only
                // the eleventh column's header colour changes.
                if (GVEdition.Columns.Count > 10)
                    GVEdition.Columns[10].HeaderStyle.ForeColor = System.Drawing.Color.White;


                // The page index from before the rebind drives the pull-back below. Example:
                // previous index 5 and a new PageCount of 5 moves the index to 4 and binds again;
                // an index of 0 is never moved.
                int previousPage = GVEdition.PageIndex;
               
                this.BindSource();
                if (GVEdition.PageCount > 0)
                {
                    if (previousPage == GVEdition.PageCount && previousPage != 0)
                    {

                        GVEdition.PageIndex = GVEdition.PageCount - 1;
                        this.BindSource();
                    }
                }
                else
                {
                    this.BtnDisabled(true);
                }

                // This runs in every case, so all four buttons end up disabled and are re-enabled
                // below only when there are pages. With no pages the earlier call has also hidden
                // the next and previous buttons and both labels.
                this.BtnDisabled(false);
                if (GVEdition.PageCount > 0)
                {
                    ImgBtnDebut.Enabled = true;
                    ImgBtnPrevPage.Enabled = true;
                    ImgBtnNextPage.Enabled = true;
                    ImgBtnFin.Enabled = true;
                }
                // The page label is refreshed after the final page index is known, and the client
                // click handlers are attached again after the rebind.
                SetNavigation();              
                GVEdition.AttachClientClickEvent();

            }
            catch (Exception ex)
            {
                bool rethrow = Logger.LogErrorMessage("EchantillonsByDoctor", "ImgBtnFilter1_Click", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));

            }
        }


        #endregion

        #region "Builder SQL"

        private SqlCommand SetWhereEditionPrint()
        {
            List<string> _lst_values = new List<string>();
            SqlCommand cmd;

            int EditionPreValidate = (int)WBM.TransferayTypes.TransferTypeEnum.PreValidate;
            int EditionPostValidatePrint = (int)WBM.TransferayTypes.TransferTypeEnum.PostValidatePrint;
            int EditionValidate = (int)WBM.TransferayTypes.TransferTypeEnum.Validate;
            int EditionEmail = (int)WBM.TransferayTypes.TransferTypeEnum.Email;
            int EditionEmailSent = (int)WBM.TransferayTypes.TransferTypeEnum.EmailSent;
            int EditionPrints = (int)WBM.TransferayTypes.TransferTypeEnum.Printed;

            // These ViewState writes are what make the EditionValidatePage and EditionPrintPage
            // getters usable later in the same request.
            EditionValidatePage = (int)WBM.TransferayTypes.TransferTypeEnum.ValidatePage;
            EditionPrintPage = (int)WBM.TransferayTypes.TransferTypeEnum.PrintPage;


            // The order of Add calls must match the @PARAMn numbering in the SQL text below, since
            // the values are passed as a list.
            _lst_values.Add(EditionValidatePage.ToString());
            _lst_values.Add(EditionPrintPage.ToString());

            _lst_values.Add(EditionPreValidate.ToString());
            _lst_values.Add(EditionPostValidatePrint.ToString());
            // PostValidatePrint fills both @PARAM4 and @PARAM5. A repeated value in an IN list
            // matches the same rows, so the result is unchanged.
            _lst_values.Add(EditionPostValidatePrint.ToString());
            _lst_values.Add(EditionValidate.ToString());
            _lst_values.Add(EditionEmail.ToString());
            _lst_values.Add(EditionEmailSent.ToString());
            _lst_values.Add(EditionPrints.ToString());

              
            // The same SQL text is passed as both string arguments.
            cmd = CommonFunctions.BuildIEnumerableCmd(_lst_values, "Type IN (@PARAM1, @PARAM2) AND EditionType IN (@PARAM3,@PARAM4,@PARAM5,@PARAM6,@PARAM7,@PARAM8,@PARAM9)", "Type IN (@PARAM1, @PARAM2) AND EditionType IN (@PARAM3,@PARAM4,@PARAM5,@PARAM6,@PARAM7,@PARAM8,@PARAM9)");
            return cmd;

        }

        /// <summary>
        /// Restricts rows to those where the session monitor is either a follow-up monitor or the
        /// submitter, at project sites with a status in the listed set.
        /// </summary>
        private SqlCommand SetMyMonitors()
        {
            List<string> _lst_values = new List<string>();
            SqlCommand cmd;
            // Parsing and reformatting turns the session value into a plain integer string. A
            // missing key throws NullReferenceException and non-numeric text throws
            // FormatException, both ending in the caller's catch.
            _lst_values.Add(int.Parse(Session["MonitorID"].ToString()).ToString());

            // @PARAM1 appears twice and is supplied once. The OR is grouped, so the SiteStatusID
            // test applies to both the MonitorID test and the SubmitterID test.
            cmd = CommonFunctions.BuildIEnumerableCmd(_lst_values, "(("+ CommonFunctions.TABLE_FOLLOWUP_MONITORS + ".MonitorID=@PARAM1" +") OR (editImpression.SubmitterID=@PARAM1)) AND "+ CommonFunctions.TABLE_PROJECT_SITE + ".SiteStatusID IN (1,2,3,4,6) ", "Error");
            return cmd;

        }
        #endregion

        #region "Helper Function"

        /// <summary>
        /// Always disables the first, previous, next and last buttons. With true it also hides the
        /// next and previous buttons and both count labels; with false it leaves visibility as it
        /// is.
        /// </summary>
        private void BtnDisabled(bool BothVisible)
        {
            ImgBtnDebut.Enabled = false;
            ImgBtnPrevPage.Enabled = false;
            ImgBtnNextPage.Enabled = false;
            ImgBtnFin.Enabled = false;

            if (BothVisible)
            {
                ImgBtnNextPage.Visible = false;
                ImgBtnPrevPage.Visible = false;
                LblTotalCount.Visible = false;
                LblDataTotalCount.Visible = false;

            }
        }

        /// <summary>
        /// Resets NextDisabled, then either shows the page counter or hides the navigation when the
        /// grid has no pages. In the page branch the next and previous buttons are still hidden,
        /// and LblDataTotalCount keeps whatever visibility it already had.
        /// </summary>
        private void SetNavigation()
        {
            NextDisabled = false;

            if (GVEdition.PageCount > 0)
            {

                ImgBtnNextPage.Visible = false;
                ImgBtnPrevPage.Visible = false;

                LblTotalCount.Visible = true;
                // PageIndex is zero-based, so the label shows it plus one. Example: PageIndex 2
                // with PageCount 7 gives "3/7".
                int intPageIndexDataReal = (GVEdition.PageIndex + 1);
                LblDataTotalCount.Text = intPageIndexDataReal + "/" + GVEdition.PageCount;

            }
            else
            {
                ImgBtnNextPage.Visible = false;
                ImgBtnPrevPage.Visible = false;
                LblTotalCount.Visible = false;
                LblDataTotalCount.Visible = false;

            }
        }

        #endregion

        #region "BindToGrid"

        /// <summary>
        /// Shared rebind used by every handler. It loads the full filtered and sorted table and
        /// assigns it as the grid's data source; the caller sets PageIndex beforehand.
        /// </summary>
        private void BindSource()
        {
            // The filter is rebuilt from the text boxes on each bind, so the grid always reflects
            // the current box contents and not a command saved earlier in the request.
            this.SQLcmdFilter = CommonFunctions.BuildCmdFromFilter(new string[] { TxtFilterProject.Text,
                                                                                                 TxtFilterDoctor.Text,
                                                                                                 TxtFilterPatient.Text,
                                                                                                 TxtFilterVisite.Text,
                                                                                                 TxtFilterFollowupDate.Text,
                                                                                                 TxtFilterCount.Text});

            DataTable _DT;

            // Calling SetWhereEditionPrint here is what stores the two page type codes in
            // ViewState during every bind.
            SqlCommand cmdLoadDelegations = SetWhereEditionPrint();
            SqlCommand cmdLoadMyMonitors = SetMyMonitors();

            SqlCommand cmdFilter = this.SQLcmdFilter;

            // Rows are ordered by the stored sort expression and direction. The filter, monitor and
            // edition commands are combined by the shared helper.
            _DT = CommonFunctions.BuildCmdAndLoadDataTable(cmdFilter, cmdLoadMyMonitors, cmdLoadDelegations, new Query(strSortExp + " " + strSortDir),
                        ConfigurationManager.AppSettings["ConnectionDBMED"]);

            GVEdition.PagerSettings.Visible = false;
            

            // The three added columns take the default string type, and EditionLabel and
            // EditionType are left empty in every row.
            _DT.Columns.Add("EditionLabel");
            _DT.Columns.Add("EditionType");
            _DT.Columns.Add("InitialFollowupDate2");

            if (_DT.Rows.Count > 0)
            {
                
                foreach (DataRow myDataRow in _DT.Rows)
                {
                          // The follow-up date is copied into the string column, so
                          // InitialFollowupDate2 holds the date as text while the original column
                          // keeps its own type.
                          myDataRow["InitialFollowupDate2"] = myDataRow["InitialFollowupDate"];               
                }
               

            }
    
            // This runs before the new table is assigned, so the page label uses the grid's page
            // count as it stands at this point.
            SetNavigation();

            GVEdition.DataSource=_DT;


        }
      
        #endregion

        #region ViewState Var

        /// <summary>
        /// Stored in ViewState and read back as false when absent. SetNavigation and
        /// GVEdition_Sorting both reset it to false.
        /// </summary>
        private bool NextDisabled
        {
            set { ViewState["NextDisabled"] = value; }
            get
            {
                if (ViewState["NextDisabled"] != null)
                    return ((bool)ViewState["NextDisabled"]);
                else
                    return false;
            }
        }

        #endregion

        


        #region "ReturnByCallBack"

        /// <summary>
        /// Jumps to the first page. Unlike the other page handlers it does not clear edit mode or
        /// selection before rebinding.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            try
            {
                GVEdition.PageIndex = 0;               
                BindSource();
                GVEdition.AttachClientClickEvent();
            }
            catch (Exception ex)
            {
                bool rethrow = Logger.LogErrorMessage("EchantillonsByDoctor", "ImgBtnDebut_Click", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));
            }
        }

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            try
            {

                // The previous page is taken only from index 1 or higher; on the first page the
                // index stays at 0 and the same page is rebound.
                if (GVEdition.PageIndex - 1 >= 0)
                {
                    GVEdition.PageIndex--;
                                 
                }


                // Edit mode, selection and the old source are cleared before every rebind so they
                // cannot carry over to the new page.
                GVEdition.EditIndex = -1;
                GVEdition.DataSource = null;
                GVEdition.SelectedIndex = -1;

                BindSource();
                GVEdition.AttachClientClickEvent();
            }
            catch (Exception ex)
            {
                bool rethrow = Logger.LogErrorMessage("EchantillonsByDoctor", "ImgBtnPrevPage_Click", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));
            }
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            try
            {
                // Moves back ten pages only when that stays within range. Example: index 12
                // becomes 2, while index 7 stays 7 and is rebound unchanged.
                if (GVEdition.PageIndex - 10 >= 0)
                {
                    GVEdition.PageIndex = GVEdition.PageIndex - 10;                  
                     
                }


                GVEdition.EditIndex = -1;
                GVEdition.DataSource = null;
                GVEdition.SelectedIndex = -1;

                BindSource();
                GVEdition.AttachClientClickEvent();
            }
            catch (Exception ex)
            {
                bool rethrow = Logger.LogErrorMessage("EchantillonsByDoctor", "ImgBtnPrés_Click", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            try
            {
                GVEdition.EditIndex = -1;
                GVEdition.SelectedIndex = -1;

                // Advances only while a later page exists. Example: with PageCount 5 the index
                // stops at 4.
                if (GVEdition.PageIndex + 1 < GVEdition.PageCount)
                {
                     GVEdition.PageIndex++;                 
                }


                GVEdition.EditIndex = -1;
                GVEdition.DataSource = null;
                GVEdition.SelectedIndex = -1;
                 
                BindSource();
                GVEdition.AttachClientClickEvent();
            }
            catch (Exception ex)
            {
                bool rethrow = Logger.LogErrorMessage("EchantillonsByDoctor", "ImgBtnNextPage_Click", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));
            }
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            try
            {

                // Moves forward ten pages only when the target exists. Example: with PageCount 15,
                // index 3 becomes 13, while index 6 stays 6.
                if (GVEdition.PageIndex + 10 < GVEdition.PageCount)
                {

                    GVEdition.PageIndex = GVEdition.PageIndex + 10;                 
                      
                }


                GVEdition.EditIndex = -1;
                GVEdition.DataSource = null;
                GVEdition.SelectedIndex = -1;
               
                BindSource();

                GVEdition.AttachClientClickEvent();
            }
            catch (Exception ex)
            {
                bool rethrow = Logger.LogErrorMessage("EchantillonsByDoctor", "ImgBtnSuiv_Click", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));
            }
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            try
            {

                // The last page is PageCount minus one. Example: PageCount 8 gives index 7.
                GVEdition.PageIndex = int.Parse((GVEdition.PageCount - 1).ToString());
                
                GVEdition.EditIndex = -1;
              

                GVEdition.EditIndex = -1;
                GVEdition.DataSource = null;
                GVEdition.SelectedIndex = -1;

                BindSource();
                GVEdition.AttachClientClickEvent();
            }
            catch (Exception ex)
            {
                bool rethrow = Logger.LogErrorMessage("EchantillonsByDoctor", "ImgBtnFin_Click", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));
            }
        }
        #endregion

        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            try
            {
                // Only the header row is handled; it receives the sort image for the current
                // expression and direction. The cast requires the sender to be the
                // AnthemExtensions grid.
                if (e.Row.RowType == DataControlRowType.Header)
                {
                    ((AnthemExtensions.GridView)sender).SetSortImage(strSortExp, strSortDir, e.Row);
                }
            }
            catch (Exception ex)
            {
                Logger.LogErrorMessage("EchantillonsByDoctor", "GV_Dataset_RowDataBound", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));
            }
        }

        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            try
            {

                GVEdition.EditIndex = -1;
                GVEdition.SelectedIndex = -1;

                // Clicking the sorted column again flips the direction, and any other column
                // starts at ASC. Example: DoctorName ASC clicked again gives DoctorName DESC, and
                // clicking PatientInformation then gives PatientInformation ASC.
                if (strSortExp == e.SortExpression)
                {
                    if (strSortDir == "ASC")
                        strSortDir = "DESC";
                    else
                        strSortDir = "ASC";
                }
                else
                {
                    strSortExp = e.SortExpression;
                    strSortDir = "ASC";
                }

                // The cached page is cleared so the grid does not show rows from the previous
                // ordering.
                GVEdition.ClearCachedPage();

                NextDisabled = false;


                BindSource();
                // After a sort the next and previous buttons and both page labels are shown again,
                // overriding what SetNavigation set during the bind.
                ImgBtnNextPage.Visible = true;
                ImgBtnPrevPage.Visible = true;
                LblTotalCount.Visible = true;
                LblDataTotalCount.Visible = true;
                GVEdition.AttachClientClickEvent();
            }
            catch (Exception ex)
            {
                Logger.LogErrorMessage("EchantillonsByDoctor", "GV_Dataset_Sorting ", ex, CommonFunctions.GetConnection(ConfigurationManager.AppSettings["ConnectionDBMED"]));
            }
        }

        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            try
            {

                GVEdition.EditIndex = -1;
                // The new index is applied directly and edit mode is left, so a row cannot be
                // selected and edited at once.
                GVEdition.SelectedIndex = e.NewSelectedIndex;

            }
            catch (Exception ex)
            {
                // This log call passes null instead of a database connection, unlike the other
                // handlers.
                bool rethrow = Logger.LogErrorMessage("EchantillonsByDoctor", "GV_Dataset_SelectedIndexChanging", ex, null);

            }
        }
    }
}
