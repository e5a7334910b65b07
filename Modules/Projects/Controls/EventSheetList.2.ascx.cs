/*
 * Shows event sheets in a paged grid. The rows are picked by a SQL condition built from the filter
 * boxes. On the first render, PreRender resets the display attributes, wires the filter boxes and
 * sets both page counters to 1. BuildSql then stores the query parameters in
 * Session["EventSheetList"], and GetEventReport reads them back and hands them, the counters and
 * the grid to the manager. Paging buttons only move the hidden counters and call GetEventReport.
 * Filtering and sorting reset both counters and rebuild the query first. Prés, Suiv and Debut move
 * sPageCount; PrevPage, NextPage and Fin move sPageCountE.
 */
using System;
using System.Data;
using System.Collections;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Anthem;
using System.Web.Mail;
using System.Security.Cryptography;
using CrystalDecisions.CrystalReports;
using System.Collections.Generic;
using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;
using DTO;
using UtilityLib;
using skmMenu;
using AnthemExtensions;



namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_EventSheetList : System.Web.UI.UserControl
    {

        /// <summary>
        /// Parent of this control, cached on load. It stays null while the parent is not a
        /// UserControl.
        /// </summary>
        private UserControl __AppPortalUserControl;

        public Anthem.Panel PnlFilter;

        public Anthem.Label LblStatus;
        public Anthem.Label LblSeparator;
        public Anthem.Label LblNbrItem;
        public Anthem.ImageButton ImgBtnPrés;
        public Anthem.ImageButton ImgBtnSuiv;
        public Anthem.ImageButton ImgBtnPrevPage;
        public Anthem.ImageButton ImgBtnNextPage;
        public Anthem.ImageButton ImgBtnFin;
        public Anthem.ImageButton ImgBtnFilter0;

        public Anthem.ImageButton ImgBtnFilter1;
        public Anthem.ImageButton ImgBtnFilter2;
        public Anthem.ImageButton ImgBtnFilter3;
        public Anthem.ImageButton ImgBtnFilter4;
        public Anthem.ImageButton ImgBtnFilter5;
        public Anthem.ImageButton ImgBtnFilter6;
        public Anthem.ImageButton ImgBtnFilter7;
        public Anthem.ImageButton ImgBtnFilter8;

        public FilterTextBox TxtFilterFicheType;
        public FilterTextBox TxtFilterPatientCode;
        public FilterTextBox TxtFilterEventLabel;
        public FilterTextBox TxtFilterGravite;
        public FilterTextBox TxtFilterDoctor;
        public FilterTextBox TxtFilterComment;
        public FilterTextBox TxtFilterDate;
        public FilterTextBox TxtFilterStatus;
        public FilterTextBox TxtFilterRelatedEffect;

        public AnthemExtensions.GridView GVEventReport;
        public Anthem.ImageButton ImgBtnDebut;
        public Anthem.ImageButton ImgBtnExport;
        public skmMenu.Menu MEventReport;
        public Anthem.Panel PnlMenu;

        Boolean OpenDetails = false;

        private String vFileName;
        private String vFileNameCrystal;
        private DataSet ParamReport = new DataSet();
        private ExcelFileController parameters;
        private ArrayList inputParameters = new ArrayList(); 
        private ArrayList sItems = new ArrayList();
        private ArrayList sItemPositions = new ArrayList();

      #region Load Event Handlers
        protected void Page_Load(object sender, EventArgs e)
        {
            // The cast with "as" gives null instead of throwing, so a non-UserControl parent
            // leaves the field null and the lookup is retried on the next load.
            if (this.__AppPortalUserControl == null)
            {
                this.__AppPortalUserControl = Parent as UserControl;
            }
        }


        protected void Page_PreRender(object sender, EventArgs e)
        {

            // Both labels are hidden again on every request, postbacks included.
            LblStatus.Visible = false;
            LblSeparator.Visible = false;
           
            if (!IsPostBack)
            {
                // Setup runs only on the first render. Postbacks rely on the hidden counters and
                // on Session["EventSheetList"] kept from earlier requests.
                ResetVariable();

                BuildMenu();
                BuildFilter();

                sPageCount.Value = "1";
                sPageCountE.Value = "1";

                           
                // BuildSql must run before GetEventReport. GetEventReport does nothing until
                // Session["EventSheetList"] holds the parameter table.
                BuildSql();
                GetEventReport();

            }
        }

       #endregion

        #region item Event Handlers


        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {

            // Int32.Parse throws if the hidden counter holds a non-numeric value. The page number
            // is floored at 1, so clicking on page 1 reloads page 1.
            int iPage = Int32.Parse(sPageCount.Value) - 1;
            if (iPage < 1) iPage = 1;
            sPageCount.Value = iPage.ToString();
            GetEventReport();

        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {

            // No upper bound is applied here. GetEventReport overwrites sPageCount with the page
            // the manager returns.
            int iPage = Int32.Parse(sPageCount.Value) + 1;
            sPageCount.Value = iPage.ToString();
            GetEventReport();

        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {

            sPageCount.Value = "1";
            GetEventReport();

        }


        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            ParamReport = new DataSet();
            inputParameters = new ArrayList();

        }



        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {

            // Same floor at 1 as ImgBtnPrés_Click, but for the second counter, sPageCountE.
            int iPage = Int32.Parse(sPageCountE.Value) - 1;
            if (iPage < 1) iPage = 1;
            sPageCountE.Value = iPage.ToString();
            GetEventReport();

        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // lNbPage is one more than the page count at 20 records per page. For example,
            // NbrRecord "45" gives ceil(2.25) = 3, plus 1 = 4.
            Single lNbPage = 0;
            if (GVEventReport.NbrRecord != "0")
                lNbPage = Convert.ToSingle(Math.Ceiling(Convert.ToDecimal(GVEventReport.NbrRecord) / 20)) + 1;


            int iPage = Int32.Parse(sPageCountE.Value) + 1;
            // Caps the page at lNbPage - 1. With 45 records, moving from page 3 to 4 hits 4 >= 4
            // and stays at 3. With NbrRecord "0", lNbPage is 0, so every move ends at Math.Max(-1,
            // 1) = 1.
            if (iPage >= lNbPage) iPage = Math.Max(Convert.ToInt32(lNbPage) - 1, 1);
            sPageCountE.Value = iPage.ToString();
            GetEventReport();

        }
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {

            // sLastPageCount is written by GetEventReport as the manager's fourth value minus one.
            sPageCountE.Value = sLastPageCount.Value;
            GetEventReport();

        }

        
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {

            // Both counters go back to 1 so the new filter result is shown from its first page.
            sPageCountE.Value = "1";
            sPageCount.Value = "1";

            BuildSql();
            GetEventReport();

        }
        

        #endregion


        #region GridView Event Handlers

        protected void GVEventReport_Deleting(object sender, GridViewDeleteEventArgs e)
        {

        }

        protected void GVEventReport_Sorting(object sender, GridViewSortEventArgs e)
        {

            // A new sort starts both paged views from the first page.
            sPageCountE.Value = "1";
            sPageCount.Value = "1";


                ((AnthemExtensions.GridView)sender).SortExpression = e.SortExpression;
            // An empty sort expression falls back to ascending on "CallDate". Any other column
            // flips the current direction, whatever column was sorted before.
            if (e.SortExpression == String.Empty)
            {
                ((AnthemExtensions.GridView)sender).SortDirection = SortDirection.Ascending;
                ((AnthemExtensions.GridView)sender).SortExpression = "CallDate";
            }
            else
            {
                ((AnthemExtensions.GridView)sender).SortDirection = ((AnthemExtensions.GridView)sender).SortDirection == SortDirection.Ascending ? SortDirection.Descending : SortDirection.Ascending;
                ((AnthemExtensions.GridView)sender).SortExpression = e.SortExpression;
            }

            // The query is rebuilt after the sort is set, because BuildSql copies
            // GVEventReport.SortExpressionRpt into the query object.
            BuildSql();
            GetEventReport();

        }

        protected void GVEventReport_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {

        }



        #endregion

        #region GridView RowDataBound and EventHandlers

        protected void GVEventReport_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            ThemeTextGridViewRow(e);
      
            if (e.Row.RowType == DataControlRowType.DataRow)
            {
                AnthemExtensions.GridView lgrid = (AnthemExtensions.GridView)sender;


                // The delete link, if present in the first cell, asks for confirmation. Returning
                // false from confirm cancels the postback.
                System.Web.UI.WebControls.LinkButton lbndelete = (System.Web.UI.WebControls.LinkButton)e.Row.Cells[0].FindControl("lbnDelete");

                if (lbndelete != null)
                {
                    lbndelete.Attributes.Add("style", "cursor:pointer");
                    lbndelete.OnClientClick = "return confirm('" + GeneralResource.GetGlobalResourceObject("SharedResource", "msg_ConfirmDelete") + "');";
                }

                System.Web.UI.WebControls.Label lblFicheTypeCode = (System.Web.UI.WebControls.Label)e.Row.FindControl("lblFicheTypeCode");
                System.Web.UI.WebControls.Label lblCallDate = (System.Web.UI.WebControls.Label)e.Row.FindControl("lblCallDate");
                System.Web.UI.WebControls.Label lblEventCode = (System.Web.UI.WebControls.Label)e.Row.FindControl("lblEventCode");
                
                // The fiche type label arrives as three values joined by '~', for example "A~B~C".
                // These go to fiche type, call date and event code in that order. Text with fewer
                // than two '~' makes the indexing throw.
                String[] Parameters = lblFicheTypeCode.Text.Split('~');
                lblFicheTypeCode.Text = Parameters[0];
                lblCallDate.Text = Parameters[1];
                lblEventCode.Text = Parameters[2];


                // SetNewColor and RevertBackColor are client functions expected in the page
                // script. They highlight the row while the pointer is over it.
                e.Row.Attributes.Add("onmouseover", "javascript:SetNewColor('FFFF66')");
                e.Row.Attributes.Add("onmouseout", "javascript:RevertBackColor()");
                e.Row.Attributes.Add("style", "cursor:pointer");
            }
        }

       

        #endregion
       
 

        #region MenuEvents

        private void BuildMenu()
        {
        }
        #endregion

    #region Functions
        public skmMenu.MenuItem CreateSuccessorMenu(string caption, string captionColor, bool enabled,
           string backColor, string forColor, int id)
        {
            skmMenu.MenuItem newMenuItem;
            // The skmMenu constructor takes the fore color before the back color, the reverse of
            // this method's parameter order.
            newMenuItem = new skmMenu.MenuItem(caption, captionColor, enabled, forColor, backColor, id);

            newMenuItem.Page = this.Page;
            newMenuItem.ParentMenu = MEventReport;
            return newMenuItem;
        }

        private void BuildFilter()
        {
            // Fiche type and patient code boxes get a numeric-only key handler plus FilteKeypress
            // with the box's client id.
            TxtFilterFicheType.Attributes.Add("onkeypress", "return NumericOnly();");
            TxtFilterFicheType.OnClientKeyPress = "return FilteKeypress('" + TxtFilterFicheType.ClientID + "');";

            TxtFilterPatientCode.Attributes.Add("onkeypress", "return NumericOnly();");
            TxtFilterPatientCode.OnClientKeyPress = "return FilteKeypress('" + TxtFilterPatientCode.ClientID + "');";

            // The event label box gets EnterPress instead of the numeric check. The other filter
            // boxes get no key handlers here.
            TxtFilterEventLabel.Attributes.Add("onkeypress", "EnterPress('TxtFilterEventLabel');");
            TxtFilterEventLabel.OnClientKeyPress = "return FilteKeypress('" + TxtFilterEventLabel.ClientID + "');";

           
        }

        private static String EscapeSqlLiteral(String value)
        {
            // Doubles each single quote so the value can sit inside a quoted SQL literal. For
            // example, O'B becomes O''B. Null is returned as null.
            return value == null ? value : value.Replace("'", "''");
        }

        private void BuildSql()
        {
            VOEventSheetList lVOEventSheetList = new VOEventSheetList();

           

            // NumericText picks the sheet type. "1", "2" and "3" map to fixed codes; any other
            // value, or an empty box, adds "1 = 1". Either way the condition is non-empty after
            // this block, so every later filter takes its "AND" branch.
            if (TxtFilterFicheType.Text != "")
                switch (TxtFilterFicheType.NumericText)
                {
                    case "1":
                        lVOEventSheetList.EventSheetList += "FICHE_TYP_CD = 'EPI'";
                             break;
                    case "2":
                       lVOEventSheetList.EventSheetList += "FICHE_TYP_CD = 'PF'";
                        break;
                    case "3":
                        lVOEventSheetList.EventSheetList += "FICHE_TYP_CD = 'PH'";
                        break;
                    default:
                        lVOEventSheetList.EventSheetList += @"1 = 1";
                        break;
               }
            else lVOEventSheetList.EventSheetList += @"1 = 1";

            // Text filters use LIKE with '%' on both sides, so they match anywhere in the column.
            if (TxtFilterPatientCode.Text != "")
                if (lVOEventSheetList.EventSheetList == "")
                    lVOEventSheetList.EventSheetList += "PATIENT_CD like '%" + EscapeSqlLiteral(TxtFilterPatientCode.Text) + "%' ";
                else lVOEventSheetList.EventSheetList += "AND PATIENT_CD like '%" + EscapeSqlLiteral(TxtFilterPatientCode.Text) + "%' ";


            if (TxtFilterEventLabel.Text != "")
                if (lVOEventSheetList.EventSheetList == "")
                    lVOEventSheetList.EventSheetList += "LB_CHAIN_ENG like '%" + EscapeSqlLiteral(TxtFilterEventLabel.Text) + "%' ";
                else lVOEventSheetList.EventSheetList += "AND LB_CHAIN_ENG like '%" + EscapeSqlLiteral(TxtFilterEventLabel.Text) + "%' ";


            if (TxtFilterGravite.Text != "")
                if (lVOEventSheetList.EventSheetList == "")
                    lVOEventSheetList.EventSheetList += "GRAVITE_FLAG like '%" + EscapeSqlLiteral(TxtFilterGravite.Text) + "%' ";
                else lVOEventSheetList.EventSheetList += "AND GRAVITE_FLAG like '%" + EscapeSqlLiteral(TxtFilterGravite.Text) + "%' ";


            if (TxtFilterDoctor.Text != "")
                if (lVOEventSheetList.EventSheetList == "")
                    lVOEventSheetList.EventSheetList += "DOCTOR_NAME like '%" + EscapeSqlLiteral(TxtFilterDoctor.Text) + "%' ";
                else lVOEventSheetList.EventSheetList += "AND DOCTOR_NAME like '%" + EscapeSqlLiteral(TxtFilterDoctor.Text) + "%' ";


            if (TxtFilterComment.Text != "")
                if (lVOEventSheetList.EventSheetList == "")
                    lVOEventSheetList.EventSheetList += "DESCRIPTION like '%" + EscapeSqlLiteral(TxtFilterComment.Text) + "%' ";
                else lVOEventSheetList.EventSheetList += "AND DESCRIPTION like '%" + EscapeSqlLiteral(TxtFilterComment.Text) + "%' ";

            // The date filter compares against CALL_DATETIME formatted as DD/MM/YYYY, so partial
            // input such as a month and year matches as a substring.
            if (TxtFilterDate.Text != "")
                if (lVOEventSheetList.EventSheetList == "")
                    lVOEventSheetList.EventSheetList += "to_char(CALL_DATETIME,'DD/MM/YYYY') like '%" + EscapeSqlLiteral(TxtFilterDate.Text) + "%' ";
                else lVOEventSheetList.EventSheetList += "AND to_char(CALL_DATETIME,'DD/MM/YYYY') like '%" + EscapeSqlLiteral(TxtFilterDate.Text) + "%' ";

            if (TxtFilterStatus.Text != "")
                if (lVOEventSheetList.EventSheetList == "")
                    lVOEventSheetList.EventSheetList += "STATUS_CD like '%" + EscapeSqlLiteral(TxtFilterStatus.Text) + "%' ";
                else lVOEventSheetList.EventSheetList += "AND STATUS_CD like '%" + EscapeSqlLiteral(TxtFilterStatus.Text) + "%' ";

            if (TxtFilterRelatedEffect.Text != "")
                if (lVOEventSheetList.EventSheetList == "")
                    lVOEventSheetList.EventSheetList += "PARENT_REPORT_CD like '%" + EscapeSqlLiteral(TxtFilterRelatedEffect.Text) + "%' ";
                else lVOEventSheetList.EventSheetList += "AND PARENT_REPORT_CD like '%" + EscapeSqlLiteral(TxtFilterRelatedEffect.Text) + "%' ";

            
            CoreManager lManager = new CoreManager();
            // Initiate the correct sort expression for the fields

            lVOEventSheetList.SortExpression = GVEventReport.SortExpressionRpt;

            lVOEventSheetList.CallDate = "CALL_DATETIME";
 
            // The same parameter table goes into ParamReport and into Session["EventSheetList"].
            // GetEventReport on later requests reads the session copy.
            ParamReport.Tables.Add(lVOEventSheetList.DTPARAMETERS);
            Session["EventSheetList"] = lVOEventSheetList.DTPARAMETERS;

            // The manager returns a message code and sets MessagePivot on the query object. Both
            // are written to the message log at "INF" level for this session and user.
            MessageCode.Value = lManager.StatEventSheetList(lVOEventSheetList);
            MessagePivot.Value = lVOEventSheetList.MessagePivot;

            new MessageManager(Session.SessionID, Context.User.Identity.Name).WriteMessage(this.GetType().Name, MessageCode.Value, "INF", MessagePivot.Value);
            

           GetTotalItemPage(); 
        }



        private void GetEventReport()
        {
            // Create the Dataset for the List Events report

            DataSet EventObject = new DataSet();


            if ((DataTable)Session["EventSheetList"] != null)
            {
                CoreManager lManager = new CoreManager();
                int[] lCalc = new int[4];


                // The manager returns four values: total pages, total items, the page to store
                // back into sPageCount, and a value one above the last page for sPageCountE.
                lCalc = lManager.GetEventSheetListPage((DataTable)Session["EventSheetList"], sPageCount.Value, GVEventReport, sPageCountE.Value);

                // calc of iTotalPage, iTotalItem
                int iTotalPage = lCalc[0];
                int iTotalItem = lCalc[1];
                // sPageCount takes the manager's page, which is how ImgBtnSuiv_Click's unbounded
                // increment gets brought back into range.
                sPageCount.Value = lCalc[2].ToString();

                int lPageCountE = lCalc[3];
                
                LblStatus.Text = iTotalPage.ToString();
                LblNbrItem.Text = iTotalItem.ToString();
                // For example, a fourth value of 5 stores "4" as the last page used by
                // ImgBtnFin_Click.
                sLastPageCount.Value = (lPageCountE - 1).ToString();
            }
          
        }


    #endregion

    #region Variables

    private void ResetVariable()
    {
        // Sets the "sh" attribute to "0" on the menu panel, the filter panel and the grid. This
        // runs only on the first render.
        AnthemUtility.AddAttributeToDisplay(PnlMenu, "sh", "0");
        AnthemUtility.AddAttributeToDisplay(PnlFilter, "sh", "0");
        AnthemUtility.AddAttributeToDisplay(GVEventReport, "sh", "0");

    }
    #endregion
    }
}
