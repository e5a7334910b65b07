/*
 * A user control that shows trace records in a paged grid. The records come from stored procedures
 * picked by the selection indices of DrpTraceNature and RbtnTable. On the first request, Page_Load
 * hides both selectors, fills the column headers, list items and menu tree, binds the grid and
 * resets the filter boxes; on every request it sets up translation. FillGrid loads the grid and
 * appends the Filtre() result to the procedure name, and the selector, menu, paging, sort, filter
 * and delete handlers all call it. Page_PreRender runs after those handlers and sets column and
 * pager-button visibility from the final grid state, while the export handler repeats FillGrid's
 * procedure choice to stream an Excel download.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using skmValidators;
using skmMenu;
using TaskManagement;
using Anthem;
using System.Data;
using System.Security.AccessControl;
using System.Security.Cryptography;
using System.Text;
using System.IO;
using System.Web.Security;
using System.Data.SqlClient;
using CompuMaster.Data;
using System.Web.Hosting;
using AnthemExtensions;

namespace Modules.Commun.Controls
{
    public partial class Modules_Commun_Controls_TraceManagement : System.Web.UI.UserControl
    {
        #region Variables

        Param parameter = new Param();

        public string Result;

        /// <summary>
        /// Created with the control, so each request gets its own instance; Page_Load calls
        /// GetLanguage and then CurentTranslation on it before the postback handlers run.
        /// </summary>
        Translate translate = new Translate();

        #endregion

        #region Webers Controls

        protected Anthem.ImageButton ImgBtnExport;
        /// <summary>
        /// Pager buttons: Debut, PrevPage, NextPage and Fin go to the first, previous, next and
        /// last page, while Prés and Suiv jump back or forward by ten pages; Page_PreRender decides
        /// which ones are visible.
        /// </summary>
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        /// <summary>
        /// Its two items carry the values "1" and "0", so once filled its SelectedIndex is 0 or 1;
        /// FillGrid, the export and PreRender accept either index, so the procedure choice depends
        /// only on RbtnTable.
        /// </summary>
        protected Anthem.DropDownList DrpTraceNature;
        /// <summary>
        /// Index 0 leads to TRACE_GetLocal/TRACE_ExportLocal with the project id and hides columns
        /// 5 to 7; index 1 leads to TRACE_Get/TRACE_Export with those columns shown. With no item
        /// selected (index -1) neither branch matches, so FillGrid keeps its global default and
        /// PreRender leaves column visibility unchanged.
        /// </summary>
        protected Anthem.RadioButtonList RbtnTable;
        protected skmMenu.Menu MnuTrace;
        protected Anthem.Panel PnlMnuTrace;
        protected Anthem.Panel PnlMenu;
        /// <summary>
        /// Each filter box pairs with the ImgBtnFilter button that follows it; ImgBtnFilter1_Click
        /// applies a box's filter only when its text is not blank.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterTraceTypeLabel;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterTraceDateLabel;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterTraceValue;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterProjectLabel;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterPatientCode;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterFormLabel;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected AnthemExtensions.FilterTextBox TxtFilterCreatedBy;
        protected Anthem.ImageButton ImgBtnFilter7;
        protected Anthem.Panel PnlFilter;
        /// <summary>
        /// Columns 2 to 8 get translated headers in InitializePage, column 2 holds the numeric
        /// trace level that GVTrace_RowDataBound turns into a label, and its DataKeys supply the
        /// value Row_Deleting deletes.
        /// </summary>
        protected AnthemExtensions.GridView GVTrace;



        #endregion

        #region Routines

        #region Page_Load


        protected void Page_Load(object sender, EventArgs e)
        {
            // Called on every request, before the handlers that run after Page_Load.
            skmMenu.Param.LoadParameters();
            // Registration with Anthem.Manager is repeated on every request, not only the first.
            Anthem.Manager.Register(this);

            translate.GetLanguage();
            translate.CurentTranslation();

            // InitializePage must run before FillGrid because it adds the DrpTraceNature items, so
            // the drop-down reports index 0. RbtnTable still has no selection (index -1), so the
            // first load uses the default TRACE_Get procedure with only the language parameter.
            if (!IsPostBack)
            {
                InitializeTraceManagementToolBar();
                InitializePage();
                FillGrid();
                FillFilter();
            }

            // Placed outside the first-load block, so the "DownLoad" callback reference is also
            // added on postbacks.
            Garvotro.WebControls.CallBackManager.AddReference("DownLoad", Page);
        }


        #endregion

        #region InitializeTraceManagementToolBar


        /// <summary>
        /// Both selectors start hidden; MnuTrace_MenuItemClick shows RbtnTable again when node 2 is
        /// clicked.
        /// </summary>
        private void InitializeTraceManagementToolBar()
        {
            DrpTraceNature.Visible = false;
            RbtnTable.Visible = false;
        }


        #endregion

        #region InitializePage


        private void InitializePage()
        {
            #region InitializeResources


            // The value is the module code from session followed by "TraceManagement.aspx"; if
            // Session["ModuleCode"] is null the concatenation yields just "TraceManagement.aspx".
            Session["ResXFile"] = Session["ModuleCode"] + "TraceManagement.aspx";
            LblStatus.Text = "Unfiltered";
            // The headers for columns 2 to 8 are then read from local resources by key; those
            // columns must be BoundField columns, since otherwise the "as" cast gives null.
            // Columns 0 and 1 keep their markup headers.
            LblNbrItem.Text = "Items";
            (GVTrace.Columns[2] as BoundField).HeaderText = (string)GetLocalResourceObject("TraceTypeLabel");
            (GVTrace.Columns[3] as BoundField).HeaderText = (string)GetLocalResourceObject("TraceDateLabel");
            (GVTrace.Columns[4] as BoundField).HeaderText = (string)GetLocalResourceObject("TraceValue");
            (GVTrace.Columns[5] as BoundField).HeaderText = (string)GetLocalResourceObject("ProjectLabel");
            (GVTrace.Columns[6] as BoundField).HeaderText = (string)GetLocalResourceObject("PatientCode");
            (GVTrace.Columns[7] as BoundField).HeaderText = (string)GetLocalResourceObject("FormLabel");
            (GVTrace.Columns[8] as BoundField).HeaderText = (string)GetLocalResourceObject("CreatedBy");


            #endregion

            #region InitializeDrpStatus

            // Item order matters: index 0 carries the value "1" and index 1 the value "0", and the
            // handlers test SelectedIndex, not Value.
            DrpTraceNature.Items.Add(new ListItem((string)GetGlobalResourceObject("skmIMedicaResources", "ProfDropDownItem"), "1"));
            DrpTraceNature.Items.Add(new ListItem((string)GetGlobalResourceObject("skmIMedicaResources", "NonProfDropDownItem"), "0"));

            #endregion

            #region InitializeRbtTable

            // Same ordering rule as above: index 0 has the value "1" and index 1 the value "0"; no
            // item is preselected, so SelectedIndex stays -1 until the user picks one.
            RbtnTable.Items.Add(new ListItem((string)GetLocalResourceObject("GlobalTrace"), "1"));
            RbtnTable.Items.Add(new ListItem((string)GetLocalResourceObject("LocalTrace"), "0"));

            #endregion

            #region Menu
            // Builds the menu as a flat table in which each row gives its own nodeid and its
            // PARENTNODEID. Node 1 is the ROOT and nodes 2 to 8 are level-1 children of it.
            DataTable MyDT = new DataTable();
            DataColumn column;
            column = new DataColumn();
            column = MyDT.Columns.Add("nodeid", Type.GetType("System.Int32"));
            column = MyDT.Columns.Add("PARENTNODEID", Type.GetType("System.Int32"));
            column = MyDT.Columns.Add("NODEDISPLAY", Type.GetType("System.String"));
            column = MyDT.Columns.Add("NODEDESCRIPTION", Type.GetType("System.String"));
            column = MyDT.Columns.Add("NODEPIXIMAGE", Type.GetType("System.String"));
            column = MyDT.Columns.Add("NODENAVIGATEURL", Type.GetType("System.String"));
            column = MyDT.Columns.Add("LEVEL", Type.GetType("System.String"));



            DataRow MyRow;
            MyRow = MyDT.NewRow();
            // Root row: PARENTNODEID 0 places it at the top, and its display text and description
            // come from the same resource key.
            MyRow["nodeid"] = 1;
            MyRow["PARENTNODEID"] = 0;
            MyRow["NODEDISPLAY"] =(string)GetLocalResourceObject("HistoryNature");
            MyRow["NODEDESCRIPTION"] = (string)GetLocalResourceObject("HistoryNature");
            MyRow["NODEPIXIMAGE"] = "~/App_Themes/Standard/Images/Icones/tree.gif";
            MyRow["NODENAVIGATEURL"] = "";
            MyRow["LEVEL"] = "ROOT";
            MyDT.Rows.Add(MyRow);

            MyRow = MyDT.NewRow();
            // Node 2 is the only node for which MnuTrace_MenuItemClick does more than refresh the
            // grid.
            MyRow["nodeid"] = 2;
            MyRow["PARENTNODEID"] = 1;
            MyRow["NODEDISPLAY"] = (string)GetLocalResourceObject("HistoryHeaderDayDue");
            MyRow["NODEDESCRIPTION"] = (string)GetLocalResourceObject("HistoryHeaderDayDue");
            MyRow["NODEPIXIMAGE"] = "~/App_Themes/Standard/Images/Icones/1.gif";
            MyRow["NODENAVIGATEURL"] = "";
            MyRow["LEVEL"] = "1";
            // This second LoadParameters call, made while building node 2, repeats the one at the
            // start of Page_Load.
            skmMenu.Param.LoadParameters();
            
            MyDT.Rows.Add(MyRow);

            MyRow = MyDT.NewRow();
            MyRow["nodeid"] = 3;
            MyRow["PARENTNODEID"] = 1;
            MyRow["NODEDISPLAY"] = (string)GetLocalResourceObject("HistoryHeaderForms");
            MyRow["NODEDESCRIPTION"] = (string)GetLocalResourceObject("HistoryHeaderForms");
            MyRow["NODEPIXIMAGE"] = "~/App_Themes/Standard/Images/Icones/2.gif";
            MyRow["NODENAVIGATEURL"] = "";
            MyRow["LEVEL"] = "1";
            MyDT.Rows.Add(MyRow);

            MyRow = MyDT.NewRow();
            MyRow["nodeid"] = 4;
            MyRow["PARENTNODEID"] = 1;
            MyRow["NODEDISPLAY"] = (string)GetLocalResourceObject("HistoryHeaderPatients");
            MyRow["NODEDESCRIPTION"] = (string)GetLocalResourceObject("HistoryHeaderPatients");
            MyRow["NODEPIXIMAGE"] = "~/App_Themes/Standard/Images/Icones/3.gif";
            MyRow["NODENAVIGATEURL"] = "";
            MyRow["LEVEL"] = "1";
            MyDT.Rows.Add(MyRow);

            MyRow = MyDT.NewRow();
            MyRow["nodeid"] = 5;
            MyRow["PARENTNODEID"] = 1;
            MyRow["NODEDISPLAY"] = (string)GetLocalResourceObject("HistoryHeaderMonitors");
            MyRow["NODEDESCRIPTION"] = (string)GetLocalResourceObject("HistoryHeaderMonitors");
            MyRow["NODEPIXIMAGE"] = "~/App_Themes/Standard/Images/Icones/4.gif";
            MyRow["NODENAVIGATEURL"] = "";
            MyRow["LEVEL"] = "1";
            MyDT.Rows.Add(MyRow);

            MyRow = MyDT.NewRow();
            MyRow["nodeid"] = 6;
            MyRow["PARENTNODEID"] = 1;
            MyRow["NODEDISPLAY"] = (string)GetLocalResourceObject("HistoryHeaderSecurity");
            MyRow["NODEDESCRIPTION"] = (string)GetLocalResourceObject("HistoryHeaderSecurity"); ;
            MyRow["NODEPIXIMAGE"] = "~/App_Themes/Standard/Images/Icones/5.gif";
            MyRow["NODENAVIGATEURL"] = "";
            MyRow["LEVEL"] = "1";
            MyDT.Rows.Add(MyRow);

            MyRow = MyDT.NewRow();
            MyRow["nodeid"] = 7;
            MyRow["PARENTNODEID"] = 1;
            MyRow["NODEDISPLAY"] = (string)GetLocalResourceObject("HistoryHeaderMedicalHistory");
            MyRow["NODEDESCRIPTION"] = (string)GetLocalResourceObject("HistoryHeaderMedicalHistory");
            MyRow["NODEPIXIMAGE"] = "~/App_Themes/Standard/Images/Icones/6.gif";
            MyRow["NODENAVIGATEURL"] = "";
            MyRow["LEVEL"] = "1";
            MyDT.Rows.Add(MyRow);

            MyRow = MyDT.NewRow();
            MyRow["nodeid"] = 8;
            MyRow["PARENTNODEID"] = 1;
            MyRow["NODEDISPLAY"] = (string)GetLocalResourceObject("HistoryHeaderRules");
            MyRow["NODEDESCRIPTION"] = (string)GetLocalResourceObject("HistoryHeaderRules");
            MyRow["NODEPIXIMAGE"] = "~/App_Themes/Standard/Images/Icones/7.gif";
            MyRow["NODENAVIGATEURL"] = "";
            MyRow["LEVEL"] = "1";
            MyDT.Rows.Add(MyRow);

            // The finished eight-row table (the root plus seven children) becomes the menu's item
            // source.
            MnuTrace.Items = MyDT;


            #endregion
        }


        #endregion

        #region FillGrid


        /// <summary>
        /// Picks the stored procedure from the RbtnTable index, runs it and binds the result to
        /// GVTrace. The Filtre() result is appended directly to the procedure name string, so the
        /// filter is not passed as one of oParms.
        /// </summary>
        public void FillGrid()
        {
            string Filter = Filtre();
            DataSet Myds;
            // Default is the global procedure with only the language id; it stays in force when
            // RbtnTable has no selection.
            string TraceManagement = Param.ApplicationName + ".dbo.TRACE_Get" + Filter;
            SqlParameter[] oParms = new SqlParameter[1];
            oParms[0] = new SqlParameter("@LngID", SqlDbType.Int);
            oParms[0].Value = Param.webLanguage;
            // Both halves require RbtnTable index 1 and differ only in the drop-down index (0 or
            // 1), so in practice this tests RbtnTable index 1; it rebuilds the same global call as
            // the default.
            if (DrpTraceNature.SelectedIndex == 1 && RbtnTable.SelectedIndex == 1 || DrpTraceNature.SelectedIndex == 0 && RbtnTable.SelectedIndex == 1)
            {
                TraceManagement = Param.ApplicationName + ".dbo.TRACE_Get" + Filter;
                oParms[0] = new SqlParameter("@LngID", SqlDbType.Int);
                oParms[0].Value = Param.webLanguage;
            }
            // RbtnTable index 0 switches to the local procedure, which needs a second parameter,
            // the project id read from Session["PrjID"].
            if (DrpTraceNature.SelectedIndex == 1 && RbtnTable.SelectedIndex == 0 || DrpTraceNature.SelectedIndex == 0 && RbtnTable.SelectedIndex == 0)
            {
                TraceManagement = Param.ApplicationName + ".dbo.TRACE_GetLocal" + Filter;
                oParms = new SqlParameter[2];
                oParms[0] = new SqlParameter("@LngID", SqlDbType.Int);
                oParms[0].Value = Param.webLanguage;
                oParms[1] = new SqlParameter("@PrjID", SqlDbType.Int);
                oParms[1].Value = Session["PrjID"];
            }

            // The DataSet is bound as it is, so GVTrace shows its first table at the current
            // PageIndex; this is why every paging method sets PageIndex before calling FillGrid.
            Myds = QueryAccess.ExecuteSelect(TraceManagement, Param.ConnectionStrings, oParms);
            GVTrace.DataSource = Myds;
            GVTrace.DataBind();
        }



        #endregion

        #region FillFilter


        /// <summary>
        /// Clears all seven filter boxes while Session["Sess"] is null or the string "null". It
        /// runs on first load and in every Page_PreRender, so the boxes are reset on each request
        /// until node 2 of the menu stores "1"; after that they keep what the user typed.
        /// </summary>
        private void FillFilter()
        {
            string sess = (string)Session["Sess"];
            if (sess == null || sess == "null")
            {
                TxtFilterTraceTypeLabel.Value = "";
                TxtFilterTraceDateLabel.Value = "";
                TxtFilterTraceValue.Value = "";
                TxtFilterProjectLabel.Value = "";
                TxtFilterPatientCode.Value = "";
                TxtFilterFormLabel.Value = "";
                TxtFilterCreatedBy.Value = "";
                // Only TxtFilterTraceTypeLabel gets ApplyFilter after the clear; the other six
                // boxes are just emptied.
                TxtFilterTraceTypeLabel.ApplyFilter();
            }
        }


        #endregion

        #region View

        #region FirstPage
        /// <summary>
        /// The paging helpers set PageIndex and reload through FillGrid without a range check;
        /// Page_PreRender hides any button whose move would leave 0..PageCount-1.
        /// </summary>
        void FirstPage()
        {
            GVTrace.PageIndex = 0;
            FillGrid();
        }
        #endregion

        #region PreviousPage
        void PreviousPage()
        {
            GVTrace.PageIndex = GVTrace.PageIndex - 1;
            FillGrid();
        }
        #endregion

        #region Forward 1 Pages
        void NextPage()
        {
            GVTrace.PageIndex = GVTrace.PageIndex + 1;
            FillGrid();
        }
        #endregion

        #region Forward 10 Pages
        /// <summary>
        /// Example with PageCount 30: Suiv is shown only up to PageIndex 9, so from index 9 this
        /// lands on 19, inside the last index 29.
        /// </summary>
        void ForwardPages()
        {
            GVTrace.PageIndex = GVTrace.PageIndex + 10;
            FillGrid();
        }
        #endregion

        #region Back 10 Pages
        /// <summary>
        /// Prés is shown only from PageIndex 20 on, so through the button this never goes below 10;
        /// from 20 it lands on 10.
        /// </summary>
        void BackPages()
        {
            GVTrace.PageIndex = GVTrace.PageIndex - 10;
            FillGrid();
        }
        #endregion

        #region LastPage
        /// <summary>
        /// PageCount comes from the last binding; with 30 pages this sets index 29.
        /// </summary>
        void LastPage()
        {
            GVTrace.PageIndex = GVTrace.PageCount - 1;
            FillGrid();
        }
        #endregion

        #endregion




        #endregion

        #region Events

        /// <summary>
        /// Changing either selector only rebinds; FillGrid decides again which procedure runs.
        /// </summary>
        protected void DrpTraceNature_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillGrid();
        }

        protected void RbtnTable_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillGrid();
        }

        #region MnuTrace_MenuItemClick
        /// <summary>
        /// Only node 2 changes the view: it replaces the menu items with one item built from an
        /// image path and two resource strings, calls TreeViewFilter(0), shows RbtnTable and the
        /// grid, and sets Session["Sess"] to "1" so FillFilter stops clearing the filter boxes.
        /// Every node, including node 2, ends with a grid refresh.
        /// </summary>
        protected void MnuTrace_MenuItemClick(object sender, MenuItemClickedEventArgs e)
        {
            if (e.NodeId == 2)
            {
                MnuTrace.Items.Clear();
                MnuTrace.Items.Add(new skmMenu.MenuItem("~/App_Themes/Standard/Images/AideFonctionnelle/TraceManagement.jpg", (string)GetLocalResourceObject("HistoryHeaderDayDue"), (string)GetLocalResourceObject("HistoryDay")));
                MnuTrace.ReloadMenuItems();
                TreeViewFilter(0);
                RbtnTable.Visible = true;
                GVTrace.Visible = true;
                Session["Sess"] = "1";
            }
            FillGrid();
        }
        #endregion

        #region Button "export"
        /// <summary>
        /// Builds a detached GridView, fills it from an export procedure chosen the same way as in
        /// FillGrid, and sends its rendered HTML as an .xls attachment. Response.End finishes the
        /// request here, so the rest of the page lifecycle does not run and the normal page output
        /// is not sent.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, EventArgs e)
        {
            System.Web.UI.WebControls.GridView GVTraceExort = new System.Web.UI.WebControls.GridView();
            DataSet Myds;

            // ProjectNames stays empty, and ctrd also stays empty when RbtnTable has no selection,
            // so the file name can start directly with the date.
            string ProjectNames = "";
            string ctrd = String.Empty;

            string Filter = Filtre();
            string TraceManagement = Param.ApplicationName + ".dbo.TRACE_Export" + Filter;
            SqlParameter[] oParms = new SqlParameter[1];
            oParms[0] = new SqlParameter("@LngID", SqlDbType.Int);
            oParms[0].Value = Param.webLanguage;
            if (DrpTraceNature.SelectedIndex == 1 && RbtnTable.SelectedIndex == 1 || DrpTraceNature.SelectedIndex == 0 && RbtnTable.SelectedIndex == 1)
            {
                TraceManagement = Param.ApplicationName + ".dbo.TRACE_Export" + Filter;
                oParms = new SqlParameter[1];
                oParms[0] = new SqlParameter("@LngID", SqlDbType.Int);
                oParms[0].Value = Param.webLanguage;
                // ctrd becomes the resource-based prefix of the download file name.
                ctrd = (string)GetLocalResourceObject("GlobalTraceExport");
            }
            if (DrpTraceNature.SelectedIndex == 1 && RbtnTable.SelectedIndex == 0 || DrpTraceNature.SelectedIndex == 0 && RbtnTable.SelectedIndex == 0)
            {
                TraceManagement = Param.ApplicationName + ".dbo.TRACE_ExportLocal" + Filter;
                oParms = new SqlParameter[2];
                oParms[0] = new SqlParameter("@LngID", SqlDbType.Int);
                oParms[0].Value = Param.webLanguage;
                oParms[1] = new SqlParameter("@PrjID", SqlDbType.Int);
                oParms[1].Value = Session["PrjID"];
                ctrd = (string)GetLocalResourceObject("LocalTraceExport");
            }

            Myds = QueryAccess.ExecuteSelect(TraceManagement, Param.ConnectionStrings, oParms);

            GVTraceExort.DataSource = Myds;
            GVTraceExort.DataBind();                // Binds the Data to Gridview
            // Clearing the response first means only the rendered grid, not page markup, reaches
            // the client.
            HttpContext.Current.Response.Clear();
            HttpContext.Current.Response.Buffer = true;
            HttpContext.Current.Response.ContentType = "application/vnd.ms-excel";
            // The file name is ctrd + ProjectNames + today's date formatted dd_MM_yyyy + ".xls";
            // the body is HTML table markup sent under the Excel MIME type.
            HttpContext.Current.Response.AddHeader("Content-Disposition", "attachment;filename=" + ctrd + ProjectNames + DateTime.Now.ToString("dd_MM_yyyy") + ".xls");
            HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8;
            HttpContext.Current.Response.Charset = "UTF-8";
            System.IO.StringWriter stringWrite = new System.IO.StringWriter();
            HtmlTextWriter htmlWrite = new HtmlTextWriter(stringWrite);
            // The grid is rendered into a string first and then written in one piece before
            // Response.End.
            GVTraceExort.RenderControl(htmlWrite);
            HttpContext.Current.Response.Write(stringWrite.ToString());
            HttpContext.Current.Response.End();

        }
        #endregion

        #region Button "the first page"
        protected void ImgBtnDebut_Click(object sender, EventArgs e)
        {
            FirstPage();
        }
        #endregion

        #region Button "the previous page"
        protected void ImgBtnPrevPage_Click(object sender, EventArgs e)
        {
            PreviousPage();
        }
        #endregion

        #region Button "BackPages"
        protected void ImgBtnPrés_Click(object sender, EventArgs e)
        {
            BackPages();
        }
        #endregion

        #region Button "NextPages"
        protected void ImgBtnSuiv_Click(object sender, EventArgs e)
        {
            ForwardPages();
        }
        #endregion

        #region Button "the next page"
        protected void ImgBtnNextPage_Click(object sender, EventArgs e)
        {
            NextPage();
        }
        #endregion

        #region Button "the final page"
        protected void ImgBtnFin_Click(object sender, EventArgs e)
        {
            LastPage();
        }
        #endregion

        #region GVTrace_Sorting

        /// <summary>
        /// Only rebinds through FillGrid; the sort expression in e is not read here.
        /// </summary>
        protected void GVTrace_Sorting(object sender, GridViewSortEventArgs e)
        {
            FillGrid();
        }

        #endregion

        #region GVTrace_RowDataBound


        /// <summary>
        /// Replaces the numeric level in column 2 with a translated label, using the resource keys
        /// Critical for 0, Error for 1, Warning for 2, Info for 3 and Verbose for 4. Rows with 8 or
        /// fewer cells, and codes outside 0 to 4, are left unchanged.
        /// </summary>
        protected void GVTrace_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            if (e.Row.Cells.Count > 8)
            {
                if (e.Row.Cells[2].Text == "0")
                    e.Row.Cells[2].Text = (string)GetLocalResourceObject("Critical");
                if (e.Row.Cells[2].Text == "1")
                    e.Row.Cells[2].Text = (string)GetLocalResourceObject("Error");
                if (e.Row.Cells[2].Text == "2")
                    e.Row.Cells[2].Text = (string)GetLocalResourceObject("Warning");
                if (e.Row.Cells[2].Text == "3")
                    e.Row.Cells[2].Text = (string)GetLocalResourceObject("Info");
                if (e.Row.Cells[2].Text == "4")
                    e.Row.Cells[2].Text = (string)GetLocalResourceObject("Verbose");
            }
        }
        #endregion

        #region GVTrace_SelectedIndexChanging
        protected void GVTrace_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
        }
        #endregion

        #region Row_Closing

        /// <summary>
        /// Registers an inline script that closes the browser window; the key "scriptName" is
        /// fixed, so a second registration with it in the same request does not add the block
        /// again.
        /// </summary>
        protected void Row_Closing(object sender, EventArgs e)
        {
            ((Page)Anthem.Manager.Current.Page).RegisterClientScriptBlock("scriptName", "<script>self.close();</script>");
        }


        #endregion

        #region Row_Deleting

        protected void Row_Deleting(object sender, EventArgs e)
        {
            AnthemExtensions.GridView MyGVToDel = GVTrace;

            Anthem.ImageButton Button = (Anthem.ImageButton)sender;

            GridViewRow rowSelectedToDel = (GridViewRow)Button.NamingContainer;

            skmMenu.Param.LoadParameters();

            DataSet MyDsToDel;
            DataKey MyKey = MyGVToDel.DataKeys[rowSelectedToDel.RowIndex];
            
            string CTRCODToDel = Convert.ToString(MyKey.Value);

            string TraceManagement = Param.ApplicationName + ".dbo.TRACE_DeleteWithKey";
            SqlParameter[] oParms = new SqlParameter[1];
            oParms[0] = new SqlParameter("@CTRCOD", SqlDbType.Int);
            oParms[0].Value = CTRCODToDel;
            MyDsToDel = QueryAccess.ExecuteSelect(TraceManagement, Param.ConnectionStrings, oParms);

            GVTrace.DataBind();

            FillGrid();
            // MyGVToDel refers to the same grid object as GVTrace, so this assigns the page index
            // to itself and the current page is kept.
            MyGVToDel.PageIndex = GVTrace.PageIndex;

            Row_Deleted();
        }
        #endregion

        #region Page_PreRender

        /// <summary>
        /// Runs after every event handler, so visibility reflects the final state of the request:
        /// FillFilter runs first, then columns 5 to 7 are shown or hidden by the RbtnTable index,
        /// then the pager buttons are set.
        /// </summary>
        protected void Page_PreRender(object sender, EventArgs e)
        {
            FillFilter();
            if (DrpTraceNature.SelectedIndex == 1 && RbtnTable.SelectedIndex == 1 || DrpTraceNature.SelectedIndex == 0 && RbtnTable.SelectedIndex == 1)
            {
                GVTrace.Columns[5].Visible = true;
                GVTrace.Columns[6].Visible = true;
                GVTrace.Columns[7].Visible = true;
            }
            if (DrpTraceNature.SelectedIndex == 1 && RbtnTable.SelectedIndex == 0 || DrpTraceNature.SelectedIndex == 0 && RbtnTable.SelectedIndex == 0)
            {
                GVTrace.Columns[5].Visible = false;
                GVTrace.Columns[6].Visible = false;
                GVTrace.Columns[7].Visible = false;
            }
            // All pager buttons are hidden when the grid has no rows and every one of the seven
            // filter boxes is non-empty; in every other case visibility follows PageCount and
            // PageIndex below.
            if (GVTrace.Rows.Count == 0 && TxtFilterTraceTypeLabel.Value != String.Empty && TxtFilterTraceDateLabel.Value != String.Empty && TxtFilterTraceValue.Value != String.Empty && TxtFilterProjectLabel.Value != String.Empty && TxtFilterPatientCode.Value != String.Empty && TxtFilterFormLabel.Value != String.Empty && TxtFilterCreatedBy.Value != String.Empty)
            {
                ImgBtnPrés.Visible = false;
                ImgBtnDebut.Visible = false;
                ImgBtnPrevPage.Visible = false;
                ImgBtnSuiv.Visible = false;
                ImgBtnFin.Visible = false;
                ImgBtnNextPage.Visible = false;
            }
            else
            {
                // With one page or none there is nothing to page through.
                if (GVTrace.PageCount < 2)
                {
                    ImgBtnPrés.Visible = false;
                    ImgBtnDebut.Visible = false;
                    ImgBtnPrevPage.Visible = false;
                    ImgBtnSuiv.Visible = false;
                    ImgBtnFin.Visible = false;
                    ImgBtnNextPage.Visible = false;
                }

                else
                {
                    // Example with PageCount 30 at index 5: Prés is hidden (5 < 20), Debut and
                    // PrevPage are shown, NextPage and Fin are shown (5 < 29), and Suiv is shown
                    // (5 <= 9). At index 29, NextPage, Suiv and Fin are hidden.
                    if (GVTrace.PageIndex >= 20)
                    {
                        ImgBtnPrés.Visible = true;
                    }
                    else
                    {
                        ImgBtnPrés.Visible = false;
                    }
                    if (GVTrace.PageIndex > 0)
                    {
                        ImgBtnDebut.Visible = true;
                        ImgBtnPrevPage.Visible = true;
                    }
                    else
                    {
                        ImgBtnDebut.Visible = false;
                        ImgBtnPrevPage.Visible = false;
                    }
                    if (GVTrace.PageIndex < GVTrace.PageCount - 1)
                    {
                        ImgBtnNextPage.Visible = true;
                        ImgBtnFin.Visible = true;
                    }
                    else
                    {
                        ImgBtnNextPage.Visible = false;
                        ImgBtnFin.Visible = false;
                    }
                    // Suiv needs at least 20 pages ahead and Prés at least 20 pages behind, so a
                    // ten-page jump always stays in range.
                    if (GVTrace.PageIndex <= GVTrace.PageCount - 21)
                    {
                        ImgBtnSuiv.Visible = true;
                    }
                    else
                    {
                        ImgBtnSuiv.Visible = false;
                    }
                    // On the last page this repeats the hiding of NextPage and Fin and also hides
                    // Suiv.
                    if (GVTrace.PageIndex == GVTrace.PageCount - 1)
                    {
                        ImgBtnNextPage.Visible = false;
                        ImgBtnSuiv.Visible = false;
                        ImgBtnFin.Visible = false;
                    }
                }
            }
        }


        #endregion

        #region ImgBtnFilter1_Click


        /// <summary>
        /// Shared handler: it compares the sender with each of the seven filter buttons and applies
        /// the matching box's filter only when its trimmed text is not empty. It reloads the grid
        /// either way, but a sender that matches none of the seven leaves the grid untouched.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, EventArgs e)
        {
            if (sender == ImgBtnFilter1)
            {
                if (TxtFilterTraceTypeLabel.Value.Trim() != String.Empty)
                    TxtFilterTraceTypeLabel.ApplyFilter();
                FillGrid();
            }
            if (sender == ImgBtnFilter2)
            {
                if (TxtFilterTraceDateLabel.Value.Trim() != String.Empty)
                    TxtFilterTraceDateLabel.ApplyFilter();
                FillGrid();
            }
            if (sender == ImgBtnFilter3)
            {
                if (TxtFilterTraceValue.Value.Trim() != String.Empty)
                    TxtFilterTraceValue.ApplyFilter();
                FillGrid();
            }
            if (sender == ImgBtnFilter4)
            {
                if (TxtFilterProjectLabel.Value.Trim() != String.Empty)
                    TxtFilterProjectLabel.ApplyFilter();
                FillGrid();
            }
            if (sender == ImgBtnFilter5)
            {
                if (TxtFilterPatientCode.Value.Trim() != String.Empty)
                    TxtFilterPatientCode.ApplyFilter();
                FillGrid();
            }
            if (sender == ImgBtnFilter6)
            {
                if (TxtFilterFormLabel.Value.Trim() != String.Empty)
                    TxtFilterFormLabel.ApplyFilter();
                FillGrid();
            }
            if (sender == ImgBtnFilter7)
            {
                if (TxtFilterCreatedBy.Value.Trim() != String.Empty)
                    TxtFilterCreatedBy.ApplyFilter();
                FillGrid();
            }
        }


        #endregion


        #endregion

    }
}
