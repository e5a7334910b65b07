/*
 * Shows the medical structure list as a filtered, sortable, paged grid, and keeps the selected
 * structure's code and corporate name in session so a connected web part can read them through
 * IPartageStructCode. On first load the full list is fetched into Session["MedicalStructList"].
 * FilterGridView then copies the filter boxes into the session filter object, filters the full
 * list into CurrentViewList, sorts it and binds it. InitializeSession is the shared step behind
 * selection, paging, sorting and deletion: it clamps the page, picks a row, rebinds and stores
 * that row's keys. Menu items and row image buttons open edit pop-ups or ask for confirmation
 * before deleting a structure or its addresses, and the export button hands the current view to
 * the edition module.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Commun;
using Objects.Users;
using Objects.Projects;
using Objects.Editions;
using BLL;


namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_MedicalStructList : System.Web.UI.UserControl, Objects.Projects.IPartageStructCode 
    {
        /// <summary>
        /// Culture and Theme from this profile are passed to the BLL lookups and to the export
        /// rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Column indexes used later refer to the grid's declared column order: columns 0 and 1 get
        /// the edit and delete tooltips in RowDataBound, and columns 3 to 8 hold the data.
        /// </summary>
        protected global::Anthem.Panel PanelMenu;
        protected global::Anthem.ImageButton ImgBtnExport;
        protected global::Anthem.ImageButton ImgBtnDebut;
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        protected global::Anthem.ImageButton ImgBtnPrés;
        protected global::Anthem.ImageButton ImgBtnSuiv;
        protected global::Anthem.ImageButton ImgBtnNextPage;
        protected global::Anthem.ImageButton ImgBtnFin;
        protected global::Anthem.Label LblStatus;
        protected global::Anthem.Label LblSeparator;
        protected global::Anthem.Label LblNbrItem;
        protected global::skmMenu.Menu MMedicalStruct;
        protected global::Anthem.Panel PnlFilter;
        protected global::AnthemExtensions.FilterTextBox TxtFilterCorporateName;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::AnthemExtensions.FilterTextBox TxtFilterStructType;
        protected global::Anthem.ImageButton ImgBtnFilter2;
        protected global::AnthemExtensions.FilterTextBox TxtFilterGeographicalSector;
        protected global::Anthem.ImageButton ImgBtnFilter6;
        protected global::AnthemExtensions.FilterTextBox TxtFilterPhone;
        protected global::Anthem.ImageButton ImgBtnFilter3;
        protected global::AnthemExtensions.FilterTextBox TxtFilterAddressComplete;
        protected global::Anthem.ImageButton ImgBtnFilter4;
        protected global::AnthemExtensions.FilterTextBox TxtFilterConfidentialInformation;
        protected global::Anthem.ImageButton ImgBtnFilter5;
        protected global::AnthemExtensions.GridView GVMedicalStruct;

// ***********************************   
// [Gestion des variables de session]
// ***********************************

        // 0-Declaration CurrentList
        private List<MedicalStruct> CurrentViewList
        {
            // The filtered and sorted list the grid shows is kept in session, so it survives
            // postbacks. When it is absent, an empty list is stored and returned, so the getter
            // never returns null.
            get
            {
                if (Session["MedicalStructSectorCurrentViewList"] != null)
                {
                    return (List<MedicalStruct>)Session["MedicalStructSectorCurrentViewList"];
                }
                Session["MedicalStructSectorCurrentViewList"] = new List<MedicalStruct>();
                return (List<MedicalStruct>)Session["MedicalStructSectorCurrentViewList"];
            }

            // FilterGridView replaces the list with a new one built by FindAll, so a filter change
            // drops any earlier order until SortData reapplies the saved one.
            set { Session["MedicalStructSectorCurrentViewList"] = value; }
        }


// ***********************************   
// [PAGE]
// ***********************************
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, unlike the first-load setup below.
            AddSabierToControls();

            if (!IsPostBack)
            {
                // The page size comes from the parameter with code "03", and Convert.ToInt32
                // throws if its value isn't numeric. SetNewIndexs later divides by this size.
                GVMedicalStruct.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                InitializeSessionList();  // Filling the session list
                // PositionFilter casts Session["MedicalStructFilter"] without a null check, so
                // that MedicalStruct must already be in session before this control first loads.
                // It fills the boxes that FilterGridView reads back next, so the order matters.
                PositionFilter();  // Positioning filter values
                // FilterGridView ends in InitializeSession, which unboxes
                // Session["MedicalStructCurrentPageIndex"] and
                // Session["MedicalStructCurrentIndex"] as int, so both must already hold integers.
                FilterGridView();  // Filtering the view list                

                // Runs after the first bind and binds again, hiding the confidential filter and
                // column for users whose access code is "0".
                ShowConfidentialInformation();


                FillMenu();
                // Called after FillMenu, so the items it receives already exist. The arguments
                // name the structure treatment and the signed-in user.
                Commun.AuthorizationMenuContextuel(MMedicalStruct, 4,
Commun.MEDICALSTRUCTTREAT, Page.User.Identity.Name, Profile.Culture);
                InitializeGlobalisation();
            }
            
        }

        #region IPartageStructCode Membres

        /// <summary>
        /// Holds the key of the selected structure, shared with the consumer web part through
        /// PartageStructCode. It reads as "" when nothing is stored, never null. InitializeSession
        /// writes it whenever the selection moves, and the edit URLs and delete calls read it.
        /// </summary>
        public string StructCode
        {
            get
            {
                if (Session["MedicalStructSelectedStructKey"] != null)
                {
                    return Session["MedicalStructSelectedStructKey"].ToString();
                }
                return "";
            }
            set { Session["MedicalStructSelectedStructKey"] = value; }
        }

        /// <summary>
        /// Corporate name of the selected row, stored beside StructCode by InitializeSession. It is
        /// used in the delete confirmation text and in the new-address URL.
        /// </summary>
        private string CorporateName
        {
            get
            {
                if (Session["C_CorporateName"] != null)
                {
                    return Session["C_CorporateName"].ToString();
                }
                return "";
            }
            set { Session["C_CorporateName"] = value; }
        }


        /// <summary>
        /// Marks this control as the provider end of the web part connection
        /// "FournisseurConsommateur". It returns itself, so consumers read StructCode from session
        /// at the time they ask.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public IPartageStructCode PartageStructCode()
        {
            return this;
        }

        #endregion
// ***********************************   
// [INITIALISATION PAGE]
// ***********************************

        private void AddSabierToControls()
        {
            // Applies Commun.AddSurvol to each filter, export and navigation image button.
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);     
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter5);
            Commun.AddSurvol(ImgBtnFilter6);
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }

        private void FillMenu()
        {
            Commun.SetStyleMnuCmdLeft(MMedicalStruct);
            // Adds one root item showing the down-arrow image under the site path. Its sub-items
            // carry the command names "New", "Edit" and "Delete", which
            // MMedicalStruct_MenuItemClick matches.
            MMedicalStruct.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"] + "/Images/img_mn_down.gif"));
            MMedicalStruct.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MMedicalStruct.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
            MMedicalStruct.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));



        }

        private void PositionFilter()
        {
            // Flag is set by FilterGridView. When it is true, the boxes are restored from the
            // values the last filter saved, so a filter survives a fresh load of the page;
            // otherwise every box is cleared.
            if (((MedicalStruct)Session["MedicalStructFilter"]).Flag)
            {
                TxtFilterCorporateName.Text = ((MedicalStruct)Session["MedicalStructFilter"]).CorporateName;
                TxtFilterStructType.Text = ((MedicalStruct)Session["MedicalStructFilter"]).StructTypeLabel;
                TxtFilterGeographicalSector.Text = ((MedicalStruct)Session["MedicalStructFilter"]).GeographicalSectorLabel;
                TxtFilterAddressComplete.Text = ((MedicalStruct)Session["MedicalStructFilter"]).AddressComplete;
                TxtFilterConfidentialInformation.Text = ((MedicalStruct)Session["MedicalStructFilter"]).ConfidentialInformation;
                TxtFilterPhone.Text = ((MedicalStruct)Session["MedicalStructFilter"]).Phone;
                TxtFilterGeographicalSector.Text = ((MedicalStruct)Session["MedicalStructFilter"]).GeographicalSectorLabel;
            }
            else
            {
                TxtFilterCorporateName.Text = "";
                TxtFilterStructType.Text = "";
                TxtFilterGeographicalSector.Text = "";
                TxtFilterAddressComplete.Text = "";
                TxtFilterConfidentialInformation.Text = "";
                TxtFilterPhone.Text = "";
                TxtFilterGeographicalSector.Text = "";
            }
        }



        /// <summary>
        /// Saves each box into the session filter object and sets Flag so PositionFilter can
        /// restore them later. It then builds a fresh CurrentViewList from the full session list,
        /// reapplies the saved sort and rebinds. Session["MedicalStructList"] is cast without a
        /// check, so InitializeSessionList must have run first.
        /// </summary>
        private void FilterGridView()       // Affichage en fonction du filtre et du tri
        {

            ((MedicalStruct)Session["MedicalStructFilter"]).Flag = true;

            ((MedicalStruct)Session["MedicalStructFilter"]).GeographicalSectorLabel = TxtFilterGeographicalSector.Text;
            ((MedicalStruct)Session["MedicalStructFilter"]).CorporateName = TxtFilterCorporateName.Text;
            ((MedicalStruct)Session["MedicalStructFilter"]).StructTypeLabel = TxtFilterStructType.Text;
            ((MedicalStruct)Session["MedicalStructFilter"]).Phone = TxtFilterPhone.Text;
            ((MedicalStruct)Session["MedicalStructFilter"]).AddressComplete = TxtFilterAddressComplete.Text;
            ((MedicalStruct)Session["MedicalStructFilter"]).ConfidentialInformation = TxtFilterConfidentialInformation.Text;
            ((MedicalStruct)Session["MedicalStructFilter"]).Phone = TxtFilterPhone.Text;
          
            // FindAll returns a new list of the items PrdicateFilter keeps, in the full list's
            // order. The full list stays intact for later filters.
            this.CurrentViewList = ((List<MedicalStruct>)Session["MedicalStructList"]).FindAll(new Predicate<MedicalStruct>(this.PrdicateFilter));

            // Sorting comes before FillGridView because SetNewIndexs looks up the selected
            // structure's position in the sorted list.
            SortData();
            FillGridView();
        }

        /// <summary>
        /// Keeps an item only when Commun.IsEquals returns false for all six box-and-field pairs.
        /// The first pair that returns true rejects the item without checking the rest. The
        /// confidential pair is checked even when its box has been hidden.
        /// </summary>
        private bool PrdicateFilter(MedicalStruct objMedicalStruct)
        {
                if (Commun.IsEquals(TxtFilterGeographicalSector, objMedicalStruct.GeographicalSectorLabel))
                        return false;

                if (Commun.IsEquals(TxtFilterCorporateName, objMedicalStruct.CorporateName))
                        return false;

                if (Commun.IsEquals(TxtFilterStructType, objMedicalStruct.StructTypeLabel))
                        return false;

                if (Commun.IsEquals(TxtFilterPhone, objMedicalStruct.Phone))
                        return false;

                if (Commun.IsEquals(TxtFilterAddressComplete, objMedicalStruct.AddressComplete))
                        return false;

                if (Commun.IsEquals(TxtFilterConfidentialInformation, objMedicalStruct.ConfidentialInformation))
                    return false;

                return true;        
            
        }



       /// <summary>
       /// The grid binds to the whole CurrentViewList, so which page appears depends on PageIndex
       /// being set before this call.
       /// </summary>
       private void BindData()
       {
           GVMedicalStruct.DataSource = CurrentViewList;
           GVMedicalStruct.DataBind();       
       }

        /// <summary>
        /// Binds first so PageCount reflects the new list. SetNewIndexs then moves the saved row
        /// and page to wherever the selected structure now sits, and InitializeSession selects it.
        /// If the structure was filtered out, the old indexes stay and InitializeSession clamps
        /// them.
        /// </summary>
        private void FillGridView()
        {
             BindData();               
             SetNewIndexs();
             InitializeSession((int)Session["MedicalStructCurrentIndex"]);       
             FillLblCurrentItem();
        }
         

       /// <summary>
       /// Looks up the signed-in user's record. An access code of "0" hides the confidential filter
       /// box, its button and grid column 8, and widens the panel and grid to 1430 pixels; any
       /// other code leaves them unchanged.
       /// </summary>
       private void ShowConfidentialInformation()
         {
            
            User UserStruct = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            if (UserStruct.AccesCode == "0")
            {

              PnlFilter.Width = Unit.Pixel(1430);
              TxtFilterConfidentialInformation.Visible = false;
              ImgBtnFilter5.Visible = false;

              GVMedicalStruct.Width = Unit.Pixel(1430);
              GVMedicalStruct.Columns[8].Visible = false;

              GVMedicalStruct.Width = Unit.Pixel(1430);
            }
            GVMedicalStruct.DataBind();
        }

        /// <summary>
        /// Localises the tooltips and the headers of data columns 3 to 8. It then hides columns 0
        /// and 1, and shows them again only when the user's authorizations for the structure
        /// treatment include one with code "UPDATE".
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;


            GVMedicalStruct.Columns[3].HeaderText = Resources.Projects.LblCorporateName;
            GVMedicalStruct.Columns[4].HeaderText = Resources.Projects.LblStructType;
            GVMedicalStruct.Columns[5].HeaderText = Resources.Commun.LblGeographicalSector;
            GVMedicalStruct.Columns[6].HeaderText = Resources.Commun.LblPhone;
            GVMedicalStruct.Columns[7].HeaderText = Resources.Projects.LblAdr;
            GVMedicalStruct.Columns[8].HeaderText = Resources.Projects.LblConfidentialInfo;


            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            GVMedicalStruct.Columns[0].Visible = false;
            GVMedicalStruct.Columns[1].Visible = false;

            List<TreatmentAuthorization> lstTreatmentAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat",
                                                                                   Page.User.Identity.Name,
                                                                                   Commun.MEDICALSTRUCTTREAT, 
                                                                                   Profile.Culture);

            foreach (TreatmentAuthorization objTreatmentAuthorization in lstTreatmentAuthorization)
            {
                // A single "UPDATE" entry is enough; further entries change nothing.
                if (objTreatmentAuthorization.AuthorizationCode == "UPDATE")
                {
                    GVMedicalStruct.Columns[0].Visible = true;
                    GVMedicalStruct.Columns[1].Visible = true;
                    
                }
            }

            GVMedicalStruct.DataBind();
        }


        /// <summary>
        /// Restores the saved page if the grid still has it; otherwise it stores PageCount in
        /// session and leaves the grid's page index as it was. A row index past the rows on that
        /// page falls back to 0: with 3 rows shown, value 7 selects row 0. The chosen index is
        /// saved, and the selected row's StructCode and CorporateName keys are copied to session,
        /// or cleared when there is no selected key.
        /// </summary>
        private void InitializeSession(int value)
        {
           
            if ((int)Session["MedicalStructCurrentPageIndex"] < GVMedicalStruct.PageCount)
            {
                GVMedicalStruct.PageIndex = (int)Session["MedicalStructCurrentPageIndex"];
            }
            else
            {
                Session["MedicalStructCurrentPageIndex"] = GVMedicalStruct.PageCount;
            }

            // The page is bound first so that the row count below is that of the page shown.
            BindData();

            if (value >= GVMedicalStruct.Rows.Count)
            {
                value = 0;
            }
            
            GVMedicalStruct.SelectedIndex = value;
            Session["MedicalStructCurrentIndex"] = value;

            // Binds again after SelectedIndex is set, and the keys below are read from this
            // binding.
            BindData();


            // SelectedDataKey is null when the selected index has no matching data key, as on an
            // empty grid.
            if (GVMedicalStruct.SelectedDataKey != null)
            {
                StructCode = GVMedicalStruct.SelectedDataKey["StructCode"].ToString();
                CorporateName = GVMedicalStruct.SelectedDataKey["CorporateName"].ToString();
            }
            else
            {
                StructCode = "";
                CorporateName = "";
            }

             FillLblCurrentItem();
        }
        

        /// <summary>
        /// Reloads every structure ("All", with an empty second argument) in the user's culture.
        /// This is the unfiltered source that FilterGridView filters from.
        /// </summary>
        private void InitializeSessionList()
        {
            Session["MedicalStructList"] = BLL.ProjectManager.MedicalStructList("All", "", Profile.Culture);
        }
        



        /// <summary>
        /// Reapplies the filter from the current box values. The selection follows the previously
        /// selected structure if that structure passes the filter.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridView();
        }



        /// <summary>
        /// For each row, adds the edit and delete tooltips to columns 0 and 1, then the attributes
        /// from Commun.RowAddAttributes and the image arguments from Commun.AddImagesArguments. The
        /// row handlers below convert CommandArgument to a row index.
        /// </summary>
        protected void GVMedicalStruct_RowDataBound(object sender, GridViewRowEventArgs e)
        {
              Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);    
              Commun.RowAddAttributes(e, this, Page, Profile.Theme);
              Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// Selection goes through InitializeSession so StructCode and CorporateName change with it.
        /// </summary>
        protected void GVMedicalStruct_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Each sort click flips the saved direction, whichever column is clicked: after an
        /// ascending sort on one column, clicking another column sorts it descending. Any value
        /// other than "Ascending", an empty one included, becomes "Ascending". SetNewIndexs then
        /// keeps the selected structure selected at its new page and row.
        /// </summary>
        protected void GVMedicalStruct_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((MedicalStruct)Session["MedicalStructFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((MedicalStruct)Session["MedicalStructFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((MedicalStruct)Session["MedicalStructFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }

            ((MedicalStruct)Session["MedicalStructFilter"]).SortColumn = e.SortExpression;

            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["MedicalStructCurrentIndex"]);
        }


// ***********************************   
// [Export]
// ***********************************


        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Exports CurrentViewList, so the export holds the filtered and sorted rows of every
            // page, not only the page displayed.
            List<EditionData> LstExportation = ListEdition(CurrentViewList);
            List<EditionFilter> lstFilter = LstFilter();

            // Passes the title, rows, filters, report path and file name to the edition module;
            // both filter labels are empty strings.
            Edition.InitDataExport(GetTitle(), LstExportation, lstFilter,
                                  GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            Session["GridView"] = GVMedicalStruct;

            // The export options pop-up opens only when there is at least one row; an empty view
            // shows an alert instead. In both cases the export data has already been initialised.
            if (LstExportation.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
                return;
            }



        }

        /// <summary>
        /// Clears the user's temporary files through Commun.ClearTemp before naming the new one.
        /// With a page title, the text after the last colon is appended, skipping the colon and one
        /// space: "Projects : Medical structures" gives "user_Medical structures". With no colon,
        /// LastIndexOf gives -1 and only the first character is dropped.
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(Page.User.Identity.Name);
            if(string.IsNullOrEmpty(Page.Title))
                return Page.User.Identity.Name;
            
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':')+2);
        }

        /// <summary>
        /// Maps the .rpt report under the site's virtual folder to a physical path;
        /// Session["SitePath"] must hold that folder name.
        /// </summary>
        private string GetPath()   
        {
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"] + "/Reports/Projects/MedicalStructList.rpt");
        }

        /// <summary>
        /// The title label is looked up in reference group "SIMEDITION" under the treatment code
        /// followed by "01", in the user's culture.
        /// </summary>
        private string GetTitle()
        {
            string key = Commun.MEDICALSTRUCTTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", key, "SIMEDITION",Profile.Culture);
        }

        /// <summary>
        /// Pairs each exported column's current header text with its filter box text. There are
        /// five pairs; the confidential-information filter is not included.
        /// </summary>
        private List<EditionFilter> LstFilter()
        {
            List<EditionFilter> lstValue = new List<EditionFilter>();

            lstValue.Add(new EditionFilter(GVMedicalStruct.Columns[3].HeaderText,TxtFilterCorporateName.Text));
            lstValue.Add(new EditionFilter(GVMedicalStruct.Columns[4].HeaderText, TxtFilterStructType.Text));
            lstValue.Add(new EditionFilter(GVMedicalStruct.Columns[5].HeaderText, TxtFilterGeographicalSector.Text));
            lstValue.Add(new EditionFilter(GVMedicalStruct.Columns[6].HeaderText, TxtFilterPhone.Text));
            lstValue.Add(new EditionFilter(GVMedicalStruct.Columns[7].HeaderText, TxtFilterAddressComplete.Text));
           


            return lstValue;
        }

        /// <summary>
        /// Maps each structure to an export row. Fields 1 to 5 follow the same column order as
        /// LstFilter, field 10 repeats the user's theme on every row, and confidential information
        /// is not exported.
        /// </summary>
        private List<EditionData> ListEdition(List<MedicalStruct> lstData)
        {
            List<EditionData> lstValue = new List<EditionData>();
            foreach (MedicalStruct obj in lstData)
            {
                EditionData datas = new EditionData();
                datas.DataField1 = obj.CorporateName;
                datas.DataField2 = obj.StructTypeLabel;
                datas.DataField3 = obj.GeographicalSectorLabel;

                datas.DataField4 = obj.Phone;
                datas.DataField5 = obj.AddressComplete;
                datas.DataField10 = Profile.Theme;
                lstValue.Add(datas);
            }

            return lstValue;
        }

        /// <summary>
        /// Returns an empty label, as does GetFilterLabelForPDF below.
        /// </summary>
        private string GetFilterLabel()
        {
            return string.Empty;
        }

        private string GetFilterLabelForPDF()
        {
            return string.Empty;
        }



// ***********************************   
// [Menu] skmMenu.MenuItemClick
// ***********************************
        
       protected void MMedicalStruct_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // objdelegate carries the method to run once the user confirms, and depCount holds the
            // dependency count checked before a delete.
            BLL.Delegate objdelegate;
            int depCount;
            // Every case except "New" needs a selected row and reads StructCode, which
            // InitializeSession keeps in step with that row.
            switch (e.CommandName)
            {
                case "New":
                    // Response.Write emits a script that opens the new-structure pop-up; this case
                    // needs no selected row.
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/MedicalStructNew.aspx\",'MedicalStructNew','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case "Edit":
                    if (GVMedicalStruct.SelectedDataKey != null)
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/MedicalStructEdit.aspx?StructCode=" + StructCode + "\",'MedicalStructEdit','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }
                    break;
               // The address cases use CommunManager.AddressesCount as a yes/no test of whether
               // the structure has any address. Delete and edit need one and show
               // "MsgAlertAdrEmpty" otherwise, and a confirmed delete runs AddresseDelete.
               case "DeleteAdr":
                    if (GVMedicalStruct.SelectedDataKey != null)
                    {
                        if (CommunManager.AddressesCount("Count", StructCode, "MEDICALSTRUCT", ""))
                        {
                            objdelegate = new BLL.Delegate(this.AddresseDelete);
                            BLL.MessageManager.ConfirmPost(objdelegate, "MsgConfirmDeleteAddresse");
                        }
                        else
                            BLL.MessageManager.AlertPost("MsgAlertAdrEmpty");   
                    }
                    break; 
               // New address opens only when the structure has no address yet; otherwise nothing
               // happens and no message appears. CorporateName is URL-encoded in the query string,
               // while StructCode is inserted as it is.
               case "NewAdr":
                   if (GVMedicalStruct.SelectedDataKey != null)
                   {
                       if (!CommunManager.AddressesCount("Count", StructCode, "MEDICALSTRUCT", ""))
                       {
                           Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/AddressNew.aspx?FieldName=MEDICALSTRUCT&FieldCode=" + StructCode + "&CorporateName=" + HttpUtility.UrlEncode(CorporateName) + "\",'NewAddress','left=300,top=120,width=325,height=470,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                       }
                   }
                   break; 
               case "EditAdr":
                   if (GVMedicalStruct.SelectedDataKey != null)
                   {
                       if (CommunManager.AddressesCount("Count", StructCode, "MEDICALSTRUCT", ""))
                       {
                           Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/AddressEdit.aspx?FieldName=MEDICALSTRUCT&FieldCode=" + StructCode + "\",'AddressEdit','left=300,top=120,width=323,height=470,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                       }
                       else
                           BLL.MessageManager.AlertPost("MsgAlertAdrEmpty");   
                   }
                   break;
                // Deletion needs a non-empty StructCode and a dependency count of zero for it. The
                // confirmation replaces "#1" with the corporate name and, once confirmed, runs
                // MedicalStructDelete; any dependency shows LblCantDeleted instead.
                case "Delete":
                    if (GVMedicalStruct.SelectedDataKey != null)
                    {
                        if (!string.IsNullOrEmpty(StructCode))
                        {
                            depCount = Commun.DependencyCount("00", "STRUCTCODE", StructCode);        
                            if (depCount == 0)
                            {
                                objdelegate = new BLL.Delegate(this.MedicalStructDelete);
                                BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", CorporateName), objdelegate);
                            }
                            else
                            {
                                MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                            }
                        }
                    }
                    break;
            }  
        } 
        
       
 //---------------[Actions]-----------------  
        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton imgbtn = (Anthem.ImageButton)sender;
            // Only a click below 15 pixels on both X and Y, the image's top-left corner, does
            // anything; any other point on the image is ignored.
            if (e.X < 15 && e.Y < 15)
            {
                if (imgbtn != null)
                {
                    // Selecting the row first updates StructCode, which the edit URL reads. This
                    // handler opens the pop-up through an Anthem client script rather than
                    // Response.Write.
                    InitializeSession(Convert.ToInt32(imgbtn.CommandArgument));
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Projects/WebUI/MedicalStructEdit.aspx?StructCode=" + StructCode + "\",'MedicalStructEdit','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                }
            }
        }

        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton imgbtn = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15)
            {
                if (imgbtn != null)
                {
                    // Uses the same corner and selection rule as Row_Editing. Here the
                    // confirmation and alert use MessageManager.Confirm and AlertMsg, not the Post
                    // variants the menu uses.
                    InitializeSession(Convert.ToInt32(imgbtn.CommandArgument));
                    if (!string.IsNullOrEmpty(StructCode))
                    {
                        int depCount = Commun.DependencyCount("00", "STRUCTCODE", StructCode);
                        if (depCount == 0)
                        {
                            BLL.Delegate objdelegate = new BLL.Delegate(this.MedicalStructDelete);
                            BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", CorporateName), objdelegate);
                        }
                        else
                            BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);                    
                    }
                }
            }
        }

        /// <summary>
        /// Removes every address ("DeleteAll", with an empty AdrCode) of the structure whose code
        /// is in StructCode, so StructCode must still name that structure when this runs.
        /// </summary>
        private void AddresseDelete()
        {
            Addresses objAddresses = new Addresses();
            objAddresses.FieldName = "MEDICALSTRUCT";
            objAddresses.FieldCode = StructCode;
            objAddresses.AdrCode = "";
            CommunManager.AddressesDelete("DeleteAll", objAddresses);
        }

        /// <summary>
        /// Runs after confirmation. The list position comes from Commun.GetIndex for the saved row
        /// index and is checked against CurrentViewList's count; an out-of-range position deletes
        /// nothing.
        /// </summary>
        private void MedicalStructDelete()
        {
            int index = Commun.GetIndex(GVMedicalStruct, (int)Session["MedicalStructCurrentIndex"]);

            if (CurrentViewList.Count > index)
            {
                MedicalStruct objMedicalStruct = CurrentViewList[index];
                
                ProjectManager.MedicalStructDelete("StructCode", objMedicalStruct.StructCode);

                // Moves the saved row back by one, so deleting row 4 leaves row 3 selected after
                // the refresh. SetNewIndexs can't find the deleted code, so this index is kept.
                if ((int)Session["MedicalStructCurrentIndex"] > 0)            
                    Session["MedicalStructCurrentIndex"] = (int)Session["MedicalStructCurrentIndex"] - 1;         

                // Addresses are removed before the refresh because FilterGridView ends in
                // InitializeSession, which overwrites StructCode with the newly selected row's
                // code.
                AddresseDelete();
                // Reloads from the BLL so the deleted structure is gone, then restores and
                // reapplies the saved filter.
                InitializeSessionList();
                PositionFilter();
                FilterGridView();
            }
        }
        
        /// <summary>
        /// The counter reads "position / filtered total", where position is Commun.GetIndex plus
        /// one; an empty page shows "0 / 0". The page line is 1-based when rows show and uses the
        /// raw index on an empty grid, for example " Page : 0 / 0".
        /// </summary>
        private void FillLblCurrentItem()
        {          
            if (GVMedicalStruct.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVMedicalStruct, GVMedicalStruct.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";

            if (GVMedicalStruct.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVMedicalStruct.PageIndex + " / " + GVMedicalStruct.PageCount;
            else
                LblStatus.Text = " Page : " + (GVMedicalStruct.PageIndex + 1) + " / " + GVMedicalStruct.PageCount;

        }



// ***********************************   
// [Navigation]     
// ***********************************


        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {

            // The page buttons only change the saved page index and let FillPageGrid apply it
            // through InitializeSession. Previous does nothing on page 0.
            if ((int)Session["MedicalStructCurrentPageIndex"] != 0)
            {
                Session["MedicalStructCurrentPageIndex"] = (int)Session["MedicalStructCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Next does nothing on the last page, PageCount - 1.
            if ((int)Session["MedicalStructCurrentPageIndex"] != GVMedicalStruct.PageCount - 1)
            {
                Session["MedicalStructCurrentPageIndex"] = (int)Session["MedicalStructCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // First always jumps to page 0, even when already there, and selects its first row.
            Session["MedicalStructCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // The previous and next item buttons move the selection within the current page only.
            // On the first row, or with no selection (-1), previous does nothing.
            if (GVMedicalStruct.SelectedIndex != 0 && GVMedicalStruct.SelectedIndex != -1)
            {
                InitializeSession(GVMedicalStruct.SelectedIndex - 1);
            }
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // On the page's last row next does nothing, and it never moves to the following page.
            // With no selection (-1) it selects row 0.
            if (GVMedicalStruct.SelectedIndex != GVMedicalStruct.Rows.Count - 1)
            {
                InitializeSession(GVMedicalStruct.SelectedIndex + 1);
            }
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Last does nothing when the grid is already on the last page.
            if ((int)Session["MedicalStructCurrentPageIndex"] != GVMedicalStruct.PageCount - 1)
            {
                Session["MedicalStructCurrentPageIndex"] = GVMedicalStruct.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Selects the first row of the newly saved page, then writes the page line and the item
        /// counter.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (GVMedicalStruct.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVMedicalStruct.PageIndex + " / " + GVMedicalStruct.PageCount;
            else
                LblStatus.Text = " Page : " + (GVMedicalStruct.PageIndex + 1) + " / " + GVMedicalStruct.PageCount;

            FillLblCurrentItem();
        }

// ***********************************   
// [Tri Navigation]     
// ***********************************
        private bool PrdicateKey(MedicalStruct obj)
        {
            // Matches the structure whose code equals the selected StructCode; SetNewIndexs uses
            // it for its search.
            if (obj.StructCode == StructCode)
                return true;

            return false;
        }


        /// <summary>
        /// Turns the selected structure's position in the whole view list into a row and a page:
        /// with a page size of 10, position 23 gives row 3 on page 2. When the structure isn't in
        /// the list, both saved indexes stay as they were.
        /// </summary>
        private void SetNewIndexs()
        {
                int newindex = CurrentViewList.FindIndex(new Predicate<MedicalStruct>(this.PrdicateKey));

                if (newindex != -1)
                {
                    Session["MedicalStructCurrentIndex"] = newindex % GVMedicalStruct.PageSize;
                    Session["MedicalStructCurrentPageIndex"] = newindex / GVMedicalStruct.PageSize;
                }          
        }

        /// <summary>
        /// Sorts CurrentViewList in place with a MedicalStructCollection comparer built from the
        /// saved direction string and column. Because the list is the session object, the new order
        /// persists across postbacks.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new MedicalStructCollection(((MedicalStruct)Session["MedicalStructFilter"]).SortDirection, ((MedicalStruct)Session["MedicalStructFilter"]).SortColumn));
        }
    }
}
