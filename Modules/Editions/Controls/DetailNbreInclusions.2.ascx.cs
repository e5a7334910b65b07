/*
 * Shows counts of published inclusion records in a filterable, sortable and paged grid, and can
 * export per-value counts to a new Excel workbook. The three filter text boxes and the grid
 * selection together build a SQL WHERE fragment, and `RequestManager` counts rows against it. Sort
 * state lives in ViewState so that the sort handler and the header renderer see the same state
 * across postbacks. The export walks four lists in a fixed order and stacks them down one sheet,
 * passing the next free row through the `nLastListRow` field.
 */
using System;
using System.Collections;
using System.Data;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using DataAccessLayer;
using AnthemExtensions;
using BusinessLogicLayer;
using ppModules;
using Microsoft.Office.Interop;

namespace Modules.Editions.Controls
{
    public partial class Modules_Editions_Controls_DetailNbreInclusions : UserControl
    {
        #region attributs
        /// <summary>
        /// Set only in OnPreRender from the admin-group check, so it stays false until that stage
        /// of each request has run.
        /// </summary>
        public bool bAccessModify;       
        /// <summary>
        /// Written by CreationListes and read back by ImgBtnExport_Click right after each call, so
        /// the next list starts below the previous one.
        /// </summary>
        private int nLastListRow;
        #endregion
        #region propriétés
        /// <summary>
        /// Kept in ViewState so the value survives postbacks; reads as an empty string when nothing
        /// has been stored.
        /// </summary>
        public string CreatorUser
        {
            get
            {
                if (ViewState["CreatorUser"] != null)
                    return (string)ViewState["CreatorUser"];

                return "";
            }
            set { ViewState["CreatorUser"] = value; }
        }
        /// <summary>
        /// Backed by ViewState like CreatorUser, and falls back to an empty string when unset.
        /// </summary>
        public string Keywords
        {
            get
            {
                if (ViewState["Keywords"] != null)
                    return (string)ViewState["Keywords"];

                return "";
            }
            set { ViewState["Keywords"] = value; }
        }
        #endregion
        #region chargement
        protected void Page_Load(object sender, EventArgs e)
        {
            AnthemExtensions.Init.Register(this);
            // Overwritten from the signed-in identity on every load, so ViewState never keeps an
            // older user's name; OnPreRender relies on this having run first.
            CreatorUser = HttpContext.Current.User.Identity.Name;
        }

        /// <summary>
        /// Runs after the event handlers, so the admin flag matches the user named by Page_Load for
        /// this request.
        /// </summary>
        protected override void OnPreRender(EventArgs e)
        {
            UtilsDataAccess utilsDataAccess = new UtilsDataAccess();
            bool bCreatorIsAdmin = false;
            //on verifie si l'utilisateur courant appartient au groupe administrateurs
            if (utilsDataAccess.CheckUserToAdminGroup(CreatorUser)) bCreatorIsAdmin = true;
            //initialise l'habilitation des boutons 'modifier' et 'supprimer'
            bAccessModify = bCreatorIsAdmin;
        }
        #endregion
        #region evenements
        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            RequestManager rm = new RequestManager();
            string sSQLClient = "";

            // Every fragment ends with " And " so that the fixed "Publish=1" always closes the
            // clause; "*" means no filter on that field.
            sSQLClient = (TxtFilterProject.Text != "*") ? "[ProjectLabel] = '" + EscapeSql(TxtFilterProject.Text) + "' And " : "";

            // Uses the row being selected (NewSelectedIndex), since GVEdition.SelectedIndex still
            // holds the old row during this event. Indexes other than 1–3 add only the project
            // filter.
            switch (e.NewSelectedIndex)
            {
                case 1:
                    sSQLClient += (TxtFilterCoordinator.Text != "*") ? "[InitialSourceInformation] = '" + EscapeSql(TxtFilterCoordinator.Text) + "' And " : "";
                    break;
                case 2:
                    sSQLClient += (TxtFilterEducator.Text != "*") ? "[DestinationInformation] = '" + EscapeSql(TxtFilterEducator.Text) + "' And " : "";
                    break;
                case 3:
                    sSQLClient += (TxtFilterPatientInformation.Text != "*") ? "[PatientInformation] = '" + EscapeSql(TxtFilterPatientInformation.Text) + "' And " : "";
                    break;
                
            }

            int vTotalV0;
            int vTotalV4;
            int vTotalV8;
            int vTotalV12;
            int vTotalV24;

            // Example: project "A" and row 2 with educator "B" give "[ProjectLabel] = 'A' And
            // [DestinationInformation] = 'B' And Publish=1". The same clause is counted in all
            // five sources.
            vTotalV0 = rm.GetNbResultsWithSQLClient("EditionV0", sSQLClient + "Publish=1");
            vTotalV4 = rm.GetNbResultsWithSQLClient("EditionV4", sSQLClient + "Publish=1");
            vTotalV8 = rm.GetNbResultsWithSQLClient("EditionV8", sSQLClient + "Publish=1");
            vTotalV12 = rm.GetNbResultsWithSQLClient("EditionV12", sSQLClient + "Publish=1");
            vTotalV24 = rm.GetNbResultsWithSQLClient("EditionV24", sSQLClient + "Publish=1");

            //on positionne les totaux
            LblDataTotalNbV0.Text = "V0 = " + vTotalV0.ToString() + ", V4 = " + vTotalV4.ToString() + ", V8 = " + vTotalV8.ToString() + ", V12 = " + vTotalV12.ToString() + ", V24 = " + vTotalV24.ToString();

            AddAttributeToSelectOnClient(GVEdition, e.NewSelectedIndex);
        }
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            //On a le hashtable du tri en cours
            Hashtable SortList = null;
            // The hashtable keeps one direction per sort expression ever clicked, so going back to
            // a column flips that column's own last direction.
            SortList = (Hashtable)ViewState["SortList"];
            if (SortList == null)
            {
                //Première tentative on affectue un tri descendant
                SortList = new Hashtable();
                // A column sorted for the first time always starts descending.
                SortList.Add(e.SortExpression, System.Web.UI.WebControls.SortDirection.Descending);
                e.SortDirection = System.Web.UI.WebControls.SortDirection.Descending;
            }
            else
            {
                if (SortList.ContainsKey(e.SortExpression))
                {
                    //s'il s'agit d'une tentative de tri que l'on à deja fait, on va faire un tri inverse
                    SortList[e.SortExpression] = (System.Web.UI.WebControls.SortDirection)SortList[e.SortExpression] == System.Web.UI.WebControls.SortDirection.Descending ?
                                                 System.Web.UI.WebControls.SortDirection.Ascending : System.Web.UI.WebControls.SortDirection.Descending;
                    e.SortDirection = (System.Web.UI.WebControls.SortDirection)SortList[e.SortExpression];
                }
                else
                {
                    //s'il s'agit d'un nouveau tri par rapport au derniers trie, il sera descendant
                    SortList.Add(e.SortExpression, System.Web.UI.WebControls.SortDirection.Descending);
                    e.SortDirection = System.Web.UI.WebControls.SortDirection.Descending;
                }
            }
            //Mise à jour du tri
            ViewState["SortList"] = SortList;

            //On met à jour les données de la Gridview
            BindGrid();
        }
        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            if (e.Row.RowType == DataControlRowType.Header)
            {
                // Header decoration runs only when both a sort expression and a direction are
                // known.
                if (SortExpression != "" && SortDirection != "")
                {
                    /************************** TRI SUR COLONNE *******************************/
                    TableCell col = e.Row.Cells[0];
                    // Every one of the four header cells gets a fixed 10px label, so the columns
                    // line up whether or not an arrow is shown.
                    Label img = new Label();
                    img.Width = new Unit(10, UnitType.Pixel);
                    if (SortColumnIndex == 0)
                    {
                        // "ASC" shows SortDown.png and any other direction shows SortUp.png.
                        if (SortDirection == "ASC")
                        {
                            img.Text = "<img border='0' src='App_Themes/Default/images/SortDown.png'/>";
                        }
                        else
                        {
                            img.Text = "<img border='0' src='App_Themes/Default/images/SortUp.png'/>";
                        }
                    }
                    // AddAt(1, …) inserts after the cell's first control, so the cell must already
                    // hold at least one control or the call throws.
                    col.Controls.AddAt(1, img);
                    col.HorizontalAlign = HorizontalAlign.Center;
                    /**************************FIN TRI SUR COLONNE *****************************/

                    col = e.Row.Cells[1];
                    img = new Label();
                    img.Width = new Unit(10, UnitType.Pixel);
                    if (SortColumnIndex == 1)
                    {
                        if (SortDirection == "ASC")
                        {
                            img.Text = "<img border='0' src='App_Themes/Default/images/SortDown.png'/>";
                        }
                        else
                        {
                            img.Text = "<img border='0' src='App_Themes/Default/images/SortUp.png'/>";
                        }
                    }
                    col.HorizontalAlign = HorizontalAlign.Center;
                    col.Controls.AddAt(1, img);
                    /**************************FIN TRI SUR COLONNE *****************************/

                    col = e.Row.Cells[2];
                    img = new Label();
                    img.Width = new Unit(10, UnitType.Pixel);
                    if (SortColumnIndex == 2)
                    {
                        if (SortDirection == "ASC")
                        {
                            img.Text = "<img border='0' src='App_Themes/Default/images/SortDown.png'/>";
                        }
                        else
                        {
                            img.Text = "<img border='0' src='App_Themes/Default/images/SortUp.png'/>";
                        }
                    }
                    col.HorizontalAlign = HorizontalAlign.Center;
                    col.Controls.AddAt(1, img);
                    /**************************FIN TRI SUR COLONNE *****************************/

                    col = e.Row.Cells[3];
                    img = new Label();
                    img.Width = new Unit(10, UnitType.Pixel);
                    if (SortColumnIndex == 3)
                    {
                        if (SortDirection == "ASC")
                        {
                            img.Text = "<img border='0' src='App_Themes/Default/images/SortDown.png'/>";
                        }
                        else
                        {
                            img.Text = "<img border='0' src='App_Themes/Default/images/SortUp.png'/>";
                        }
                    }
                    col.HorizontalAlign = HorizontalAlign.Center;
                    col.Controls.AddAt(1, img);
                }
                /**************************FIN TRI SUR COLONNE *****************************/
            }
        }
        #endregion
        #region evenements navigations
        //vers le document premier
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            //on remonte la grille en haut
            GVEdition.PageIndex = 0;
            // Clearing the selection keeps a row index from the old page from pointing at a
            // different record on the new page.
            GVEdition.SelectedIndex = -1;
            //on met à jour les données de la Gridview
            BindGrid();
        }

        //pages précédentes
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            //comme demandé dans les specs
            if (GVEdition.PageIndex > 0)
            {
                //on descend la page dans la gridview
                GVEdition.PageIndex = Math.Max(0, GVEdition.PageIndex - 10);
                GVEdition.SelectedIndex = -1;
                //on met à jour les données de la Gridview
                BindGrid();
            }

        }

        //page précedente
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            //comme demandé dans les specs
            if (GVEdition.PageIndex > 0)
            {
                //on descend la page dans la gridview
                GVEdition.PageIndex--;
                GVEdition.SelectedIndex = -1;
                //on met à jour les données de la Gridview
                BindGrid();
            }

        }

        //page suivante
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            //on a bien un page suivante
            if (GVEdition.PageIndex < GVEdition.PageCount - 1)
            {
                //on descend la page dans la gridview
                GVEdition.PageIndex++;
                GVEdition.SelectedIndex = -1;
                //on met à jour les données de la Gridview
                BindGrid();
            }
        }

        //pages suivantes
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            //on a bien un page suivante
            if (GVEdition.PageIndex < GVEdition.PageCount - 1)
            {
                //on descend la page dans la gridview
                GVEdition.PageIndex = Math.Min(GVEdition.PageCount - 1, GVEdition.PageIndex + 10);
                GVEdition.SelectedIndex = -1;
                //on met à jour les données de la Gridview
                BindGrid();
            }

        }

        //vers le document fin
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // True whenever PageCount is at least 1, so an empty grid is left as it is.
            if ((GVEdition.PageCount - 1) >= 0)
            {
                //on va à la dernière page de la grille
                GVEdition.PageIndex = GVEdition.PageCount - 1;
                GVEdition.SelectedIndex = -1;
                //on met à jour les données de la Gridview
                BindGrid();
            }
        }
        #endregion
        #region evenements sur boutons
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            RequestManager rm = new RequestManager();
            string sSQLClient = "";

            // Same clause-building as in GVEdition_SelectedIndexChanging, but it reads the current
            // SelectedIndex because no selection event is running. Only the V0 total below uses
            // this clause; the lists built by CreationListes do not take it.
            sSQLClient = (TxtFilterProject.Text != "*") ? "[ProjectLabel] = '" + EscapeSql(TxtFilterProject.Text) + "' And " : "";

            switch (GVEdition.SelectedIndex)
            {
                case 1:
                    sSQLClient += (TxtFilterCoordinator.Text != "*") ? "[InitialSourceInformation] = '" + EscapeSql(TxtFilterCoordinator.Text) + "' And " : "";
                    break;
                case 2:
                    sSQLClient += (TxtFilterEducator.Text != "*") ? "[DestinationInformation] = '" + EscapeSql(TxtFilterEducator.Text) + "' And " : "";
                    break;
                case 3:
                    sSQLClient += (TxtFilterPatientInformation.Text != "*") ? "[PatientInformation] = '" + EscapeSql(TxtFilterPatientInformation.Text) + "' And " : "";
                    break;

            }

            // Starts a hidden Excel instance with its prompts turned off while cells are filled,
            // and makes it visible again only at the end.
            var excel = new Microsoft.Office.Interop.Excel.Application();
            excel.Visible = false;
            excel.DisplayAlerts = false;
            var wb = excel.Workbooks.Add();

            // Rows 1–2 hold the login and total, so the lists start from row 3.
            int nCurrentRow = 3,
                nCurrentCol = 1;
            int vTotalV0;                        

            vTotalV0 = rm.GetNbResultsWithSQLClient("EditionV0", sSQLClient + "Publish=1");

            // Runs the four lists in a fixed order (projects, coordinators, educators, subjects),
            // each placed where the previous one ended.
            for (int j = 0; j < 4 ; j++)
            {
                switch (j)
                {
                    case 0:
                        //on positionne les totaux
                        excel.Cells[1, 1] = "Login";
                        excel.Cells[1, 2] = CreatorUser;
                        excel.Cells[2, 1] = "Nombre de Paquets d'inclusions";
                        excel.Cells[2, 2] = vTotalV0.ToString();

                        CreationListes("Projects", 0, excel, nCurrentRow, nCurrentCol);
                        // Takes up the row left by CreationListes so the next list is written
                        // below this one.
                        nCurrentRow = nLastListRow;
                        break;
                    case 1:
                        CreationListes("Coordinator", 0, excel, nCurrentRow, nCurrentCol);
                        nCurrentRow = nLastListRow;
                        break;
                    case 2:
                        CreationListes("Educator", 0, excel, nCurrentRow, nCurrentCol);
                        nCurrentRow = nLastListRow;
                        break;
                    case 3:
                        CreationListes("Sex", 0, excel, nCurrentRow, nCurrentCol);
                        nCurrentRow = nLastListRow;
                        break;
                }
            }
            
            // Hands the workbook to the user: the instance becomes visible and, with UserControl
            // set, stays open after this code returns.
            excel.Visible = true;
            excel.UserControl = true;
        }

        private static string EscapeSql(string pValue)
        {
            // Doubles single quotes so that a value can sit inside a quoted SQL literal: "O'Neil"
            // becomes "O''Neil". Null is treated as an empty string.
            return (pValue ?? "").Replace("'", "''");
        }

        /// <summary>
        /// Queries the distinct-value list for one field and writes a title row, a header row, then
        /// one count/name row per value. It leaves `nLastListRow` one row past the last value
        /// written.
        /// </summary>
        private void CreationListes(string pClient, int pTotal, Microsoft.Office.Interop.Excel.Application excel,
                                    int pCurrentRow, int pCurrentCol)
        {
            RequestManager rm = new RequestManager();
            DataSet ds = new DataSet();

            // Leaves a gap before the block: starting from row 3 with pTotal 0 gives pCurrentRow
            // 5, so the title lands on row 4 and the headers on row 5.
            pCurrentRow += pTotal + 2;
            switch (pClient)
            {
                case "Projects":
                    ds = rm.GetDSResultsWithSQLClient("EditionV0", "ProjectLabel", "Publish=1", "ProjectLabel Like '%-%'");
                    // The count in the title excludes the first result row, matching the loop
                    // below, which starts at j = 1.
                    excel.Cells[pCurrentRow - 1, pCurrentCol - 2] = "Projets(" + (ds.Tables[0].Rows.Count - 1).ToString() + ")";
                    break;
                case "Coordinator":
                    ds = rm.GetDSResultsWithSQLClient("EditionV0", "InitialSourceInformation", "Publish=1", "InitialSourceInformation Like '%-%'");
                    excel.Cells[pCurrentRow - 1, pCurrentCol - 2] = "Coordinateurs(" + (ds.Tables[0].Rows.Count - 1).ToString() + ")"; ;
                    break;
                case "Educator":
                    ds = rm.GetDSResultsWithSQLClient("EditionV0", "DestinationInformation", "Publish=1", "DestinationInformation Like '%-%'");
                    excel.Cells[pCurrentRow - 1, pCurrentCol - 2] = "Educateurs(" + (ds.Tables[0].Rows.Count - 1).ToString() + ")"; ;
                    break;
                case "Sex":
                    ds = rm.GetDSResultsWithSQLClient("EditionV0", "PatientInformation", "Publish=1", "PatientInformation Like '%-%'");
                    excel.Cells[pCurrentRow - 1, pCurrentCol - 2] = "Sujets(" + (ds.Tables[0].Rows.Count - 1).ToString() + ")"; ;
                    break;
            }

            excel.Cells[pCurrentRow, pCurrentCol - 2] = "Nbre";
            excel.Cells[pCurrentRow, pCurrentCol - 1] = "Noms";
            pCurrentRow += 1;
            // Example: with the data rows starting on row 6 and 4 result rows, this is 6 + 4 - 1 =
            // 9. Rows j = 1..3 go to rows 6–8, so the next list's title lands on row 10.
            nLastListRow = pCurrentRow + ds.Tables[0].Rows.Count - 1;

            //on recopie chaque valeur avec son nombre d'inclusions
            for (int j = 0; j < ds.Tables[0].Rows.Count; j++)
            {
                string SQLText = "";
                // Row 0 is skipped, and row j is written to sheet row pCurrentRow + j - 1, so the
                // first value used sits directly under the headers.
                if (j >= 1)
                {
                    switch (pClient.ToString())
                    {
                        case "Projects":
                            SQLText = "ProjectLabel = '" + EscapeSql(ds.Tables[0].Rows[j].ItemArray[0].ToString()) + "' And Publish= 1";
                            // Issues one count query per value against EditionV0, limited to
                            // published rows.
                            excel.Cells[j - 1 + pCurrentRow, pCurrentCol - 2] = rm.GetNbResultsWithSQLClient("EditionV0", SQLText).ToString();
                            break;
                        case "Coordinator":
                            SQLText = "InitialSourceInformation = '" + EscapeSql(ds.Tables[0].Rows[j].ItemArray[0].ToString()) + "' And Publish= 1";
                            excel.Cells[j - 1 + pCurrentRow, pCurrentCol - 2] = rm.GetNbResultsWithSQLClient("EditionV0", SQLText).ToString();
                            break;
                        case "Educator":
                            SQLText = "DestinationInformation = '" + EscapeSql(ds.Tables[0].Rows[j].ItemArray[0].ToString()) + "' And Publish= 1";
                            excel.Cells[j - 1 + pCurrentRow, pCurrentCol - 2] = rm.GetNbResultsWithSQLClient("EditionV0", SQLText).ToString();
                            break;
                        case "Sex":
                            SQLText = "PatientInformation = '" + EscapeSql(ds.Tables[0].Rows[j].ItemArray[0].ToString()) + "' And Publish= 1";
                            excel.Cells[j - 1 + pCurrentRow, pCurrentCol - 2] = rm.GetNbResultsWithSQLClient("EditionV0", SQLText).ToString();
                            break;
                    }
                    // The name goes in the column to the right of its count, under the "Noms"
                    // header.
                    excel.Cells[j - 1 + pCurrentRow, pCurrentCol - 1] = ds.Tables[0].Rows[j].ItemArray[0].ToString();
                }
            }
        }
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Shows the separator label before the grid is rebound with the current filter text.
            LblSeparator.Visible = true;
            //on met à jour les données de la Gridview
            BindGrid();
        }
        #endregion
    }
}
