/*
 * Shows the geographical sectors in a paged, sortable, filterable grid, lets the user create,
 * edit, delete and export them, and shares the selected sector code with connected web parts. All
 * state lives in session entries. These hold the full list fetched from ProjectManager, the
 * filtered and sorted view bound to the grid, a GeographicalSector object that stores the filter
 * texts and the sort column and direction, the selected row and page indexes, and the selected
 * code and label. On first load the full list is fetched, the stored filter is put back into the
 * text boxes, and the list is filtered, sorted and bound. The row and page are then worked out
 * from the selected code. The unboxing casts need the filter object and both index entries to be
 * in session before this control runs.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
// Utilisateur
using Objects.Users;
using Objects.Commun;
using Objects.Editions;
using Objects.Projects;
using BLL;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// Implements IPartageSectorCode so that its own SectorCode property can be handed to a
    /// consumer through the connection provider method below.
    /// </summary>
    public class Modules_Projects_Controls_GeographicalSectorList : System.Web.UI.UserControl, IPartageSectorCode
    {
        #region Controls

        protected Anthem.ImageButton ImgBtnExport;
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
        /// Context menu filled by FillMenu; its item command names are handled in
        /// MGeographicalSectors_MenuItemClick.
        /// </summary>
        protected skmMenu.Menu MGeographicalSectors;
        protected Anthem.Panel PnlMenu;
        /// <summary>
        /// The three filter boxes are read by PrdicateFilter, written back to the session filter
        /// object by FilterGridView and copied into the export filter descriptions.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterLabel;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterIMS;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterETMS;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected Anthem.Panel PnlFilter;
        /// <summary>
        /// Columns 0 and 1 hold the edit and delete images and are shown only to users with UPDATE
        /// rights; columns 3 to 5 show Label, IMS and ETMS. Each row's data key is read for
        /// SectorCode and Label, so both must be data key fields.
        /// </summary>
        protected AnthemExtensions.GridView GVGeographicalSectors;

        #endregion
        #region Properties

        /// <summary>
        /// Force the use of a typed profile
        /// </summary>
        protected new ProfileCommon Profile
        {
            get
            {
                // The cast throws InvalidCastException if the context profile is not a
                // ProfileCommon.
                return (ProfileCommon)this.Context.Profile;
            }
        }

        /// <summary>
        /// Force the use of a typed Application
        /// </summary>
        protected new ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Filtered and sorted subset of the full list that the grid is bound to. The getter stores
        /// an empty list when none is present, so it never returns null, and changes made to the
        /// returned list, such as sorting, also change the session copy.
        /// </summary>
        public List<GeographicalSector> CurrentViewList
        {
            get
            {
                if (Session["GeographicalSectorCurrentViewList"] != null)
                    return (List<GeographicalSector>)Session["GeographicalSectorCurrentViewList"];
                else
                {
                    Session["GeographicalSectorCurrentViewList"] = new List<GeographicalSector>();
                    return (List<GeographicalSector>)Session["GeographicalSectorCurrentViewList"];
                }
            }
            set
            {
                Session["GeographicalSectorCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Returns an empty string when nothing is stored. InitializeSession sets it together with
        /// SectorCode from the selected row's data key.
        /// </summary>
        public string SectorLabel
        {
            get
            {
                if (Session["P_SectorLabel"] != null)
                    return Session["P_SectorLabel"].ToString();
                else
                    return "";
            }
            set
            {
                Session["P_SectorLabel"] = value;
            }
        }

        /// <summary>
        /// Personalizable(false) keeps Web Parts personalization from saving this value, and
        /// WebBrowsable(false) hides it from the property editor; the value comes only from
        /// session.
        /// </summary>
        [Personalizable(false)]
        [WebBrowsable(false)]
        public string SectorCode
        {
            get
            {
                if (Session["GeographicalSectorSelectedSectorKey"] != null)
                    return Session["GeographicalSectorSelectedSectorKey"].ToString();
                else
                    return "";
            }
            set
            {
                Session["GeographicalSectorSelectedSectorKey"] = value;
            }
        }
        #endregion
        #region ConectionProvider

        /// <summary>
        /// Returns the control itself, so a consumer reads the selection from the same session
        /// entry this control writes.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageSectorCode IPartageSectorCode()
        {
            return this;
        }
        #endregion
        #region Events

        /// <summary>
        /// The Commun.AddSurvol calls run on every request, but the data setup runs only on the
        /// first one.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            if (!Page.IsPostBack)
            {
                // PageSize must be set before filtering because SetNewIndexs and InitializeSession
                // work with it. It must be positive, since SetNewIndexs divides by it;
                // Convert.ToInt32 throws if the parameter value is not numeric.
                GVGeographicalSectors.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);

                // Order matters here. The full list must be in session before FilterGridView reads
                // it, and PositionGridView must restore the text boxes before FilterGridView
                // copies them back into the stored filter.
                InitializeSessionList();
                PositionGridView();
                FilterGridView();
                FillMenu();
                Objects.Commun.Commun.AuthorizationMenuContextuel(MGeographicalSectors, 3, Objects.Commun.Commun.GEOGRAPHICALSECTORTREAT, Page.User.Identity.Name, Profile.Culture);
                // Runs last because it rebinds the grid after setting column visibility on the
                // data source that FilterGridView has already assigned.
                InitializeGlobalisation();
            }

        }

        /// <summary>
        /// Runs Commun.AddSurvol on the filter, export and navigation image buttons on every
        /// request.
        /// </summary>
        private void AddSabierToControls()
        {
            //ImageButton
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);

            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);

            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);

            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);

            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Puts localized tooltips and column headers on the controls, then shows the edit and
        /// delete columns only to users whose authorization list for this treatment contains
        /// UPDATE.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;

            GVGeographicalSectors.Columns[3].HeaderText = Resources.Projects.LblLabel;
            GVGeographicalSectors.Columns[4].HeaderText = Resources.Projects.LblIMS;
            GVGeographicalSectors.Columns[5].HeaderText = Resources.Projects.LblETMS;

            // Pied de la grille
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            // Both columns are hidden first, so a user with no UPDATE authorization, or an empty
            // list, leaves them hidden.
            GVGeographicalSectors.Columns[0].Visible = false;
            GVGeographicalSectors.Columns[1].Visible = false;

            List<TreatmentAuthorization> lstAuthorization = new List<TreatmentAuthorization>();
            lstAuthorization = UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.GEOGRAPHICALSECTORTREAT, Profile.Culture);
            foreach (TreatmentAuthorization authorization in lstAuthorization)
            {
                if (authorization.AuthorizationCode == "UPDATE")
                {
                    GVGeographicalSectors.Columns[0].Visible = true;
                    GVGeographicalSectors.Columns[1].Visible = true;
                }
            }
            GVGeographicalSectors.DataBind();
        }

        /// <summary>
        /// Binds the grid to the current session view list. UpdateAfterCallBack tells Anthem to
        /// render the grid again in the callback response.
        /// </summary>
        public void BindData()
        {
            GVGeographicalSectors.DataSource = CurrentViewList;
            GVGeographicalSectors.DataBind();
            GVGeographicalSectors.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Binds the grid first, then works out the selected row and page from the stored
        /// SectorCode. InitializeSession then applies them and rebinds, and the scroll setup and
        /// position label are refreshed last.
        /// </summary>
        public void FillGridView()
        {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["GeographicalSectorCurrentIndex"]);
            Objects.Commun.Commun.ShowScroll(this.GVGeographicalSectors, Unit.Pixel(797), PnlFilter, TxtFilterETMS, Unit.Pixel(200), 18);
            FillLblCurrentItem();
        }

        /// <summary>
        /// Builds one image root item with three sub-items. Their command names New, Edit and
        /// Delete must match the cases in MGeographicalSectors_MenuItemClick, and
        /// Session["SitePath"] must be set or ToString throws.
        /// </summary>
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmdLeft(MGeographicalSectors);
            MGeographicalSectors.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MGeographicalSectors.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MGeographicalSectors.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
            MGeographicalSectors.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
        }

        /// <summary>
        /// Called through the delegate passed to MessageManager's confirm methods once the user
        /// agrees to delete.
        /// </summary>
        private void GeographicalSectorDelete()
        {
            GeographicalSector objTmpGeographicalSector = new GeographicalSector();
            int Index = Objects.Commun.Commun.GetIndex(GVGeographicalSectors, (int)Session["GeographicalSectorCurrentIndex"]);
            // The Count check skips the deletion when the index from Commun.GetIndex is past the
            // end of CurrentViewList.
            if (CurrentViewList.Count > Index)
            {
                objTmpGeographicalSector = CurrentViewList[Index];
                ProjectManager.GeographicalSectorsDelete("SectorCode", objTmpGeographicalSector);
                // Moves the selection up one row unless it is on row 0. SetNewIndexs then looks
                // for the deleted code, finds nothing and keeps this row. For example, deleting
                // the item on row 4 leaves row 3 selected.
                if ((int)Session["GeographicalSectorCurrentIndex"] > 0)
                {
                    Session["GeographicalSectorCurrentIndex"] = (int)Session["GeographicalSectorCurrentIndex"] - 1;
                }
                // Fetches the full list again so the deleted item is gone, then repeats the
                // first-load sequence.
                InitializeSessionList();                
                PositionGridView();
                FilterGridView();
            }
        }

        protected void GVGeographicalSectors_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Tooltips for cells 0 and 1 use the edit and delete texts, which match the image
            // columns.
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// Flips the stored direction on every click, even when the column changes. For example,
        /// after an ascending sort on Label, clicking IMS sorts IMS descending.
        /// </summary>
        protected void GVGeographicalSectors_Sorting(object sender, GridViewSortEventArgs e)
        {

            if (((GeographicalSector)Session["GeographicalSectorFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((GeographicalSector)Session["GeographicalSectorFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((GeographicalSector)Session["GeographicalSectorFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }

            ((GeographicalSector)Session["GeographicalSectorFilter"]).SortColumn = e.SortExpression;
            // After sorting, SetNewIndexs finds the selected sector's new position so the same
            // item stays selected, possibly on another page.
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["GeographicalSectorCurrentIndex"]);
        }

        /// <summary>
        /// Puts the stored filter texts back into the boxes when Flag is set; otherwise clears them
        /// so that every item passes the filter.
        /// </summary>
        private void PositionGridView()
        {
            if (((GeographicalSector)Session["GeographicalSectorFilter"]).Flag)
            {
                TxtFilterLabel.Text = ((GeographicalSector)Session["GeographicalSectorFilter"]).Label;
                TxtFilterIMS.Text = ((GeographicalSector)Session["GeographicalSectorFilter"]).IMS;
                TxtFilterETMS.Text = ((GeographicalSector)Session["GeographicalSectorFilter"]).ETMS;
            }
            else
            {
                TxtFilterLabel.Text = "";
                TxtFilterIMS.Text = "";
                TxtFilterETMS.Text = "";
            }
        }

        /// <summary>
        /// Stores the box texts and sets Flag so that a later PositionGridView restores them. The
        /// view list is then rebuilt from the full session list, so each filter starts from all
        /// items rather than the previous result.
        /// </summary>
        private void FilterGridView()
        {
            ((GeographicalSector)Session["GeographicalSectorFilter"]).Flag = true;
            ((GeographicalSector)Session["GeographicalSectorFilter"]).Label = TxtFilterLabel.Text;
            ((GeographicalSector)Session["GeographicalSectorFilter"]).IMS = TxtFilterIMS.Text;
            ((GeographicalSector)Session["GeographicalSectorFilter"]).ETMS = TxtFilterETMS.Text;

            // Needs Session["GeographicalSectorList"] to have been loaded by
            // InitializeSessionList.
            CurrentViewList = ((List<GeographicalSector>)Session["GeographicalSectorList"]).FindAll(PrdicateFilter);

            SortData();
            FillGridView();
        }

        /// <summary>
        /// Keeps an item only when Commun.IsEquals returns false for all three filter boxes; a true
        /// result from any box drops the item.
        /// </summary>
        private bool PrdicateFilter(GeographicalSector objGeographicalSector)
        {
            if (Objects.Commun.Commun.IsEquals(TxtFilterLabel, objGeographicalSector.Label))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterIMS, objGeographicalSector.IMS))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterETMS, objGeographicalSector.ETMS))
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Exports the rows of CurrentViewList in their filtered and sorted order, along with
        /// descriptions of the current filters.
        /// </summary>
        protected void ImgBtnExport_Click(Object sender, ImageClickEventArgs e)
        {
            List<EditionData> lstEditionData;
            List<EditionFilter> lstEditionFilter;
            lstEditionData = GeographicalSectorsListEdition(CurrentViewList);
            lstEditionFilter = LstGeographicalSectorsFilter();
            Edition.InitDataExport(GetTitle(),
                                   lstEditionData,
                                   lstEditionFilter,
                                   GetPath(),
                                   GetFilterLabel(),
                                   GetFilterLabelForPDF(),
                                   GetFileName()
                                   );

            Session["GridView"] = GVGeographicalSectors;
            // Opens the export option window only when there is at least one row; an empty view
            // shows an alert instead.
            if (lstEditionData.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Clears the user's temporary files through Commun.ClearTemp, then builds the name from
        /// the user name and the page title text that starts two characters after the last colon.
        /// For example, the title "Projects : Sectors" gives "user_Sectors". A title with no colon
        /// starts at index 1, so "Sectors" gives "ectors".
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);

            return Page.User.Identity.Name + "_" + Page.Title.Substring((Page.Title.LastIndexOf(':') + 2));
        }

        private string GetPath()
        {
            // The report file path is mapped from the site root stored in Session["SitePath"].
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/GeographicalSectorsList.rpt");
        }

        private string GetTitle()
        {
            // The title is a reference label looked up with the treatment code plus "01" in the
            // user's culture.
            string strRefTreatCode = Objects.Commun.Commun.GEOGRAPHICALSECTORTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", strRefTreatCode, "SIMEDITION", Profile.Culture);
        }

        private List<EditionFilter> LstGeographicalSectorsFilter()
        {
            List<EditionFilter> lstFilter = new List<EditionFilter>();
            // The entries pair the headers of columns 3 to 5, which InitializeGlobalisation
            // localizes, with the current box texts; only the third passes ExportDataType.String
            // explicitly.
            lstFilter.Add(new EditionFilter(GVGeographicalSectors.Columns[3].HeaderText, TxtFilterLabel.Text));
            lstFilter.Add(new EditionFilter(GVGeographicalSectors.Columns[4].HeaderText, TxtFilterIMS.Text));
            lstFilter.Add(new EditionFilter(GVGeographicalSectors.Columns[5].HeaderText, TxtFilterETMS.Text, ExportDataType.String));
            return lstFilter;
        }

        /// <summary>
        /// Maps each sector to one EditionData row in list order, with Label, IMS and ETMS in
        /// fields 1 to 3 and the profile theme in field 10.
        /// </summary>
        public List<EditionData> GeographicalSectorsListEdition(List<GeographicalSector> lstData)
        {
            List<EditionData> lstEditionData = new List<EditionData>();
            EditionData objEditionData;

            foreach (GeographicalSector objItem in lstData)
            {
                objEditionData = new EditionData();
                objEditionData.DataField1 = objItem.Label;
                objEditionData.DataField2 = objItem.IMS;
                objEditionData.DataField3 = objItem.ETMS;
                objEditionData.DataField10 = Profile.Theme;
                lstEditionData.Add(objEditionData);
            }

            return lstEditionData;
        }

        /// <summary>
        /// initialize session with the selected value
        /// </summary>
        private void InitializeSession(int value)
        {
            // A row index past the rows of the current page falls back to 0. For example, value 5
            // with 3 rows selects row 0.
            if (value >= GVGeographicalSectors.Rows.Count)
            {
                value = 0;
            }
            GVGeographicalSectors.SelectedIndex = value;

            Session["GeographicalSectorCurrentIndex"] = value;
            // The stored page index is used only while it is below PageCount. Otherwise the grid's
            // current page is stored instead; for example, a stored 4 with 3 pages is replaced by
            // the grid's page.
            if ((int)Session["GeographicalSectorCurrentPageIndex"] < GVGeographicalSectors.PageCount)
            {
                GVGeographicalSectors.PageIndex = (int)Session["GeographicalSectorCurrentPageIndex"];
            }
            else
            {
                Session["GeographicalSectorCurrentPageIndex"] = GVGeographicalSectors.PageIndex;
            }

            //Bindind obligé car un refresh est nécessaire
            BindData();
            // The selection is read after rebinding. With no selected row, for example on an empty
            // view, the code and label are cleared so that connected consumers see no selection.
            if (GVGeographicalSectors.SelectedDataKey != null)
            {
                SectorCode = GVGeographicalSectors.SelectedDataKey["SectorCode"].ToString();
                SectorLabel = GVGeographicalSectors.SelectedDataKey["Label"].ToString();
            }
            else
            {
                SectorCode = "";
                SectorLabel = "";
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Met la liste des secteurs géographiques dans la session
        /// </summary>
        private void InitializeSessionList()
        {
            // Loads every sector in the user's culture; this list is the source that each filter
            // runs over.
            Session["GeographicalSectorList"] = ProjectManager.GeographicalSectorsList("All", Profile.Culture);
        }

        protected void GVGeographicalSectors_RowCommand(object sender, GridViewCommandEventArgs e)
        {
        }

        /// <summary>
        /// Builds the HTML filter summary for export, showing FilterAll for any empty box. For
        /// example, only IMS "A1" gives Label : All, IMS : A1, ETMS : All, with the names in bold
        /// colored spans.
        /// </summary>
        private string GetFilterLabel()
        {
            string strFilter = "";
            string strFilterLabel = TxtFilterLabel.Text;
            if (TxtFilterLabel.Text.Equals(""))
            {
                strFilterLabel = Resources.Commun.FilterAll;
            }
            string strFilterIMS = TxtFilterIMS.Text;
            if (TxtFilterIMS.Text.Equals(""))
            {
                strFilterIMS = Resources.Commun.FilterAll;
            }
            string strFilterETMS = TxtFilterETMS.Text;
            if (TxtFilterETMS.Text.Equals(""))
            {
                strFilterETMS = Resources.Commun.FilterAll;
            }

            string strLblFilterLabel = "<span style='color: #993333'><strong>" + Resources.Projects.LblLabel + "</strong></span>";
            string strLblFilterIMS = "<span style='color: #993333'><strong>" + Resources.Projects.LblIMS + "</strong></span>";
            string strLblFilterETMS = "<span style='color: #993333'><strong>" + Resources.Projects.LblETMS + "</strong></span>";

            strFilter = strLblFilterLabel + " : " + strFilterLabel + "  " + strLblFilterIMS + " : " + strFilterIMS + "  " + strLblFilterETMS + " : " + strFilterETMS;
            return strFilter;
        }

        /// <summary>
        /// Same summary as GetFilterLabel, with no HTML markup and the column names padded with
        /// spaces.
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            string strFilter = "";
            string strFilterLabel = TxtFilterLabel.Text;
            if (TxtFilterLabel.Text.Equals(""))
            {
                strFilterLabel = Resources.Commun.FilterAll;
            }
            string strFilterIMS = TxtFilterIMS.Text;
            if (TxtFilterIMS.Text.Equals(""))
            {
                strFilterIMS = Resources.Commun.FilterAll;
            }
            string strFilterETMS = TxtFilterETMS.Text;
            if (TxtFilterETMS.Text.Equals(""))
            {
                strFilterETMS = Resources.Commun.FilterAll;
            }

            string strLblFilterLabel = " " + Resources.Projects.LblLabel + " ";
            string strLblFilterIMS = " " + Resources.Projects.LblIMS + " ";
            string strLblFilterETMS = " " + Resources.Projects.LblETMS + " ";


            strFilter = strLblFilterLabel + " : " + strFilterLabel + "  " + strLblFilterIMS + " : " + strFilterIMS + "  " + strLblFilterETMS + " : " + strFilterETMS;

            return strFilter;
        }

        /// <summary>
        /// Acts only on clicks within the image's top left 15 by 15 pixels.
        /// </summary>
        protected void Row_Editing(Object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton Link = (Anthem.ImageButton)sender;

            if ((e.X < 15) && (e.Y < 15) && (Link != null))
            {
                // CommandArgument carries the row index. Selecting that row first sets SectorCode,
                // which is then put in the edit window's query string wrapped in single quotes.
                InitializeSession(Convert.ToInt32(Link.CommandArgument));

                Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/GeographicalSectorsEdit.aspx?SectorCode='" + SectorCode + "'\",'EditGeographicalSectors','left=300,top=200,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));

            }
        }

        /// <summary>
        /// Unlike editing, this also needs a row to be already selected before it selects the
        /// clicked row.
        /// </summary>
        protected void Row_Deleting(Object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton Link = (Anthem.ImageButton)sender;
            if ((e.X < 15) && (e.Y < 15) && (Link != null) && (GVGeographicalSectors.SelectedDataKey != null) )
            {
                InitializeSession(Convert.ToInt32(Link.CommandArgument));
                // Deletion is offered only when Commun.DependencyCount reports no records that
                // depend on this sector code; otherwise the user sees the cannot-delete message.
                int intCount = Objects.Commun.Commun.DependencyCount("00", "SECTORCODE", SectorCode);

                if (intCount == 0)
                {
                    BLL.Delegate objDelegate = new BLL.Delegate(GeographicalSectorDelete);
                    // The sector label replaces #1 in the confirmation text, and
                    // GeographicalSectorDelete runs only if the user confirms.
                    MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", SectorLabel), objDelegate);
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                }
            }
        }

        #region MenuContextuel

        /// <summary>
        /// Menu actions write script straight into the response and use the Post variants of
        /// MessageManager. Edit and Delete act on the SectorCode stored for the last selected row.
        /// </summary>
        protected void MGeographicalSectors_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                #region New
                case "New":
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/GeographicalSectorsNew.aspx\",'AddGeographicalSectors','left=300,top=200,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                        break;
                    }
                #endregion
                #region Edit
                case "Edit":
                    {
                        if (GVGeographicalSectors.SelectedDataKey != null)
                        {
                            Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/GeographicalSectorsEdit.aspx?SectorCode='" + SectorCode + "'\",'EditGeographicalSectors','left=300,top=200,width=323,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                        }
                        break;
                    }
                #endregion
                #region Delete
                case "Delete":
                    {
                        if (GVGeographicalSectors.SelectedDataKey != null)
                        {
                            int intCount = Objects.Commun.Commun.DependencyCount("00", "SECTORCODE", SectorCode);

                            if (intCount == 0)
                            {
                                BLL.Delegate objDelegate = new BLL.Delegate(GeographicalSectorDelete);
                                MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", SectorLabel), objDelegate);
                            }
                            else
                            {
                                MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                            }
                        }
                        break;
                    }
                #endregion
            }
        }

        #endregion
        #region Accessor

        /// <summary>
        /// InitializeSession sets SelectedIndex itself, stores it and refreshes the shared
        /// selection.
        /// </summary>
        protected void GVGeographicalSectors_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }
        #endregion
        #region Filtering

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridView();
        }
        #endregion
        #region Scrolling

        /// <summary>
        /// The item position is Commun.GetIndex of the selected row plus one, over the whole
        /// filtered count. The page text is zero-based only when the page has no rows, giving "Page
        /// : 0 / 0"; otherwise page index 1 of 4 shows "Page : 2 / 4".
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVGeographicalSectors.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVGeographicalSectors, GVGeographicalSectors.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + "0 / 0 ";

            }
            if (GVGeographicalSectors.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVGeographicalSectors.PageIndex.ToString() + " / " + GVGeographicalSectors.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVGeographicalSectors.PageIndex + 1).ToString() + " / " + GVGeographicalSectors.PageCount.ToString();
            }
        }

        /// <summary>
        /// Does nothing on the first page; otherwise moves back one page and selects its first row.
        /// </summary>
        protected void ImgBtnPrevPage_Click(Object sender, ImageClickEventArgs e)
        {
            if ((int)Session["GeographicalSectorCurrentPageIndex"] != 0)
            {
                Session["GeographicalSectorCurrentPageIndex"] = (int)Session["GeographicalSectorCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Stops on the last page, whose index is PageCount minus 1.
        /// </summary>
        protected void ImgBtnNextPage_Click(Object sender, ImageClickEventArgs e)
        {
            if ((int)Session["GeographicalSectorCurrentPageIndex"] != GVGeographicalSectors.PageCount - 1)
            {
                Session["GeographicalSectorCurrentPageIndex"] = (int)Session["GeographicalSectorCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(Object sender, ImageClickEventArgs e)
        {
            Session["GeographicalSectorCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Moves within the current page only; on row 0, or with no selection (-1), nothing
        /// happens.
        /// </summary>
        protected void ImgBtnPrés_Click(Object sender, ImageClickEventArgs e)
        {
            if (((GVGeographicalSectors.SelectedIndex != 0) && (GVGeographicalSectors.SelectedIndex != -1)))
            {
                InitializeSession(GVGeographicalSectors.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// Stops on the last row of the current page. With no selection (-1) on a page that has
        /// rows, it selects row 0.
        /// </summary>
        protected void ImgBtnSuiv_Click(Object sender, ImageClickEventArgs e)
        {
            if (GVGeographicalSectors.SelectedIndex != GVGeographicalSectors.Rows.Count - 1)
            {
                InitializeSession(GVGeographicalSectors.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Jumps to the last page unless it is already showing, then selects its first row.
        /// </summary>
        protected void ImgBtnFin_Click(Object sender, ImageClickEventArgs e)
        {
            if ((int)Session["GeographicalSectorCurrentPageIndex"] != GVGeographicalSectors.PageCount - 1)
            {
                Session["GeographicalSectorCurrentPageIndex"] = (GVGeographicalSectors.PageCount) - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Always selects row 0 of the page stored in session, then refreshes the page and item
        /// labels.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (GVGeographicalSectors.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVGeographicalSectors.PageIndex.ToString() + " / " + GVGeographicalSectors.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVGeographicalSectors.PageIndex + 1).ToString() + " / " + GVGeographicalSectors.PageCount.ToString();
            }
            FillLblCurrentItem();
        }
        #endregion
        #endregion

        /// <summary>
        /// Matches items against the SectorCode currently stored in session.
        /// </summary>
        private bool PrdicateKey(GeographicalSector obj)
        {
            if (obj.SectorCode == SectorCode)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Turns the selected item's position in the filtered, sorted list into a row and page. For
        /// example, position 23 with PageSize 10 gives row 3 on page 2. When the code is not in the
        /// list, the stored indexes stay as they were.
        /// </summary>
        public void SetNewIndexs()
        {
            int intIndex = CurrentViewList.FindIndex(PrdicateKey);
            if (intIndex != -1)
            {
                Session["GeographicalSectorCurrentIndex"] = (intIndex % GVGeographicalSectors.PageSize);
                Session["GeographicalSectorCurrentPageIndex"] = (intIndex / GVGeographicalSectors.PageSize);
            }
        }

        /// <summary>
        /// Sorts the session view list in place with the GeographicalSectorCollection comparer,
        /// using the stored direction and column, so the order holds across requests until the next
        /// filter rebuilds the list.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new GeographicalSectorCollection(((GeographicalSector)Session["GeographicalSectorFilter"]).SortDirection,
                                                                  ((GeographicalSector)Session["GeographicalSectorFilter"]).SortColumn));
        }
    }
}
