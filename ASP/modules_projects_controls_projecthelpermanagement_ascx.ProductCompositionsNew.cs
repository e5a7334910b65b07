/*
 * Builds the fixed control tree for the user control at
 * "~/Modules/Projects/Controls/ProjectHelperManagement.ascx" and adds a second user control that
 * creates product compositions. The first class stacks three panels: a menu bar holding
 * ImgBtnCancel, a body with the LstHelper and LstIntrevening list boxes, the
 * ImgBtnInterveningSelect buttons and a filter box, and an empty scrolling detail panel. Some of
 * its markup is cut from a string resource that is loaded once per type and shared by all
 * instances. The second class fills a product list and a chemical list on first load, then saves
 * the chosen pair if it is not already stored. Choosing the "NEW" chemical item swaps in a panel
 * for adding a MOLECULE referenciel entry, which is inserted and then selected.
 */
namespace ASP {
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_projecthelpermanagement_ascx : global::Modules_Projects_Controls_ProjectHelperManagement {
        
        /// <summary>
        /// Static, so it is shared by every instance: once the first constructor has loaded the
        /// string resource, later instances skip the read.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the resource loaded once by the constructor. FrameworkInitialize hands it to
        /// SetStringResourcePointer so that CreateResourceBasedLiteralControl can cut markup out of
        /// it.
        /// </summary>
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_projecthelpermanagement_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProjectHelperManagement.ascx";
            // Reads the resource only on the first construction. Every later instance reuses the
            // static copy.
            if ((global::ASP.modules_projects_controls_projecthelpermanagement_ascx.@__initialized == false)) {
                global::ASP.modules_projects_controls_projecthelpermanagement_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_projecthelpermanagement_ascx.@__initialized = true;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnCancel() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            // Wires the click to the inherited ImgBtnCancel_Click handler. Removing this line
            // leaves the button rendered but inert.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlAuthorization() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlAuthorization = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlAuthorization";
            // Height and Width are set after ApplyStyleSheetSkin, so these pixel sizes win over
            // any size from the "PnlMenu" skin.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(470D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
    <table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""width: 470px; height: 20px;"">
        <tr>
            <td style=""width: 152px; height: 20px;"" valign=""middle"">
                "));
            Anthem.ImageButton @__ctrl1 = this.@__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl1);
            // Takes the slice of the shared string resource that starts at offset 0 and has length
            // 298. This only works after FrameworkInitialize has set the resource pointer.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 298, true));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblHelper() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblHelper = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblHelper";
            @__ctrl.Font.Bold = true;
            System.Web.UI.WebControls.FontInfo @__fontinfo2 = @__ctrl.Font;
            // FontInfo.Names takes an array, so the one font name is wrapped in a one-element
            // array.
            string[] @__stringarray2 = new string[1];
            @__stringarray2[0] = "verdana";
            @__fontinfo2.Names = @__stringarray2;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "Helpers";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblIntrevening() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblIntrevening = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblIntrevening";
            @__ctrl.Font.Bold = true;
            System.Web.UI.WebControls.FontInfo @__fontinfo4 = @__ctrl.Font;
            string[] @__stringarray4 = new string[1];
            @__stringarray4[0] = "verdana";
            @__fontinfo4.Names = @__stringarray4;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "Intervenants";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox @__BuildControlLstHelper() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstHelper = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstHelper";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(230D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnInterveningSelectDroite() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnInterveningSelectDroite = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectDroite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnInterveningSelectDroite";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnInterveningSelectDroite_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnInterveningSelectGauche() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnInterveningSelectGauche = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectGauche";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnInterveningSelectGauche";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnInterveningSelectGauche_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterIntervening() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterIntervening = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterIntervening";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox @__BuildControlLstIntrevening() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstIntrevening = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstIntrevening";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlBody() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlBody = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlBody";
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(470D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
<table border=""0"" cellpadding=""0"" cellspacing=""0"" height=""200px"">
         <tr>
            <td align=""left""  style=""width: 200px;height:20px"" valign=""top"">
                "));
            Anthem.Label @__ctrl1 = this.@__BuildControlLblHelper();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"</td>
            <td style=""width: 50px;height:20px"" align=""center"" valign=""middle"">
    
            </td>
            <td align=""left""  style=""width: 220px;height:20px"" valign=""top"">
            
           "));
            Anthem.Label @__ctrl2 = this.@__BuildControlLblIntrevening();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"</td>
        </tr>
        <tr>
            <td align=""right"" style=""width: 230px;height:180px"" valign=""top"">
                    "));
            Anthem.ListBox @__ctrl3 = this.@__BuildControlLstHelper();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"</td>
            <td   style=""width: 30px;height:180px"" align=""center"" valign=""middle"">
    
            "));
            Anthem.ImageButton @__ctrl4 = this.@__BuildControlImgBtnInterveningSelectDroite();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            Anthem.ImageButton @__ctrl5 = this.@__BuildControlImgBtnInterveningSelectGauche();
            @__parser.AddParsedSubObject(@__ctrl5);
            // Takes the next slice of the string resource, at offset 298 with length 319. This
            // starts exactly where the menu bar's slice (0, 298) ends, so both slices must change
            // together if the resource changes.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(298, 319, true));
            AnthemExtensions.FilterTextBox @__ctrl6 = this.@__BuildControlTxtFilterIntervening();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        </td>
                        <td style=""width: 40px;height:20px"" align=""left"" valign=""bottom"">
                       "));
            Anthem.ImageButton @__ctrl7 = this.@__BuildControlImgBtnFilter();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        </td>
                    </tr>
                    <tr>
                        <td colspan=""2"" align=""left"" style=""width: 220px;height:180px"">
                    "));
            Anthem.ListBox @__ctrl8 = this.@__BuildControlLstIntrevening();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"</td>
                    </tr>
                </table>
            
           </td>
        </tr>
    </table>
"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(470D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_projects_controls_projecthelpermanagement_ascx @__ctrl) {
            Anthem.Panel @__ctrl1 = this.@__BuildControlPnlAuthorization();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__ctrl2 = this.@__BuildControlPnlBody();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.WebControls.Panel @__ctrl3 = this.@__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl3);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_projecthelpermanagement_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}


namespace Modules.Projects.Controls {
    
    
    /// <summary>
    /// Each protected field is filled in from the matching control declared in the control's
    /// markup. The handlers below switch PnlNewProductComposition and PnlNewReferenciel so that
    /// only one of them is visible at a time.
    /// </summary>
    public class Modules_Projects_Controls_ProductCompositionsNew : System.Web.UI.UserControl {

        protected System.Web.UI.WebControls.Panel PnlMenu;
        
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        
        protected System.Web.UI.WebControls.Label LblProduct;
        
        protected System.Web.UI.WebControls.DropDownList DrpProduct;
        
        protected System.Web.UI.WebControls.Label LblChimical;
        
        protected System.Web.UI.WebControls.DropDownList DrpChimical;
        
        protected System.Web.UI.WebControls.Panel PnlProductComposition;
        
        protected System.Web.UI.WebControls.Label LblDetail;
        
        /// <summary>
        /// LblDetail shows the required-field message on each load. ImgBtnSave_Click replaces it
        /// with the already-exists message when the pair is already stored.
        /// </summary>
        protected System.Web.UI.WebControls.Panel PnlDetail;
        
        protected System.Web.UI.WebControls.Panel PnlNewProductComposition;
        
        protected System.Web.UI.WebControls.ImageButton ImgBtnReferencielSave;
        
        protected System.Web.UI.WebControls.ImageButton ImgBtnReferencielCancel;
        
        protected System.Web.UI.WebControls.Panel PnlReferencielMenu;
        
        protected System.Web.UI.WebControls.Label LblTitle;
        
        protected System.Web.UI.WebControls.Label LblLabel;
        
        protected System.Web.UI.WebControls.TextBox TxtLabel;
        
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        
        protected System.Web.UI.WebControls.Panel Pnl;
        
        protected System.Web.UI.WebControls.Label LblDetailReferenciel;
        
        /// <summary>
        /// LblDetailReferenciel does the same job for the new-referenciel panel, and
        /// ImgBtnReferencielSave_Click sets its text.
        /// </summary>
        protected System.Web.UI.WebControls.Panel PnlDetailReferenciel;
        
        protected System.Web.UI.WebControls.Panel PnlNewReferenciel;
        
        /// <summary>
        /// Casts the request's profile to ProfileCommon. Theme is read from it by SetItemsColors,
        /// and Culture by FillDrpProduct.
        /// </summary>
        protected ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        /// <summary>
        /// The hover attachment, label text and white colour are set on every request, postbacks
        /// included. The lists, the localized text and the title are set only on the first request
        /// and are then left to survive postbacks. SetItemsColors runs last, after DrpChimical has
        /// been filled on a first request.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            // Attach Survol | Sabier
            this.AddSabierToControls();
            // Set Control Text
            this.LblDetail.Text = Resources.Messages.MsgRequiredField;
            this.LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            // Set System Color
            this.LblDetail.ForeColor = System.Drawing.Color.White;
            this.LblDetailReferenciel.ForeColor = System.Drawing.Color.White;
            // Not Post Back
            if ((this.IsPostBack == false))
            {
                // Fill Drp
                this.FillDrpProduct();
                this.FillDrp();
                // Globalization
                this.InitilizationGlobalization();
                // Looks up the title label for the "MOLECULE" referenciel entry whose KeyCode is
                // "TITLE".
                this.LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", "MOLECULE", "TITLE");
            }
            // <<<-- Set Items Colors -->>>
            this.SetItemsColors();
        }
        
        /// <summary>
        /// Sets the localized captions and tooltips for both panels. Page_Load calls it only on the
        /// first request.
        /// </summary>
        private void InitilizationGlobalization() {
            // Set Labels Text
            this.LblProduct.Text = Resources.Projects.LblProduct;
            this.LblChimical.Text = Resources.Projects.LblChemicalName;
            // Set ToolTip
            this.ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            this.LblLabel.Text = Resources.Commun.LblLabel;
            this.ImgBtnReferencielSave.ToolTip = Resources.Commun.ImgBtnSave;
            this.ImgBtnReferencielCancel.ToolTip = Resources.Commun.ImgBtnCancel;
        }
        
        /// <summary>
        /// Passes all four image buttons to AddSurvol. Page_Load calls this on every request, not
        /// only the first.
        /// </summary>
        private void AddSabierToControls() {
            // Attach Survol | Sabier
            Objects.Commun.Commun.AddSurvol(this.ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnReferencielCancel);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnReferencielSave);
        }
        
        /// <summary>
        /// Writes a script that closes the browser window. Nothing is saved.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // Close Window
            Response.Write("<body><script>window.close();</script></body>");
        }
        
        /// <summary>
        /// Does nothing when validation fails. It also returns with no message while DrpChimical
        /// holds the "NEW" or "EMPTY" sentinel, so a placeholder is never stored as a chemical
        /// code.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // Valid Page
            if ((this.Page.IsValid == true))
            {
                if (((this.DrpChimical.SelectedValue == "NEW") 
                            || (this.DrpChimical.SelectedValue == "EMPTY")))
                {
                    return;
                }
                // A false result means the product and chemical pair is not stored yet. For
                // example, product P1 with chemical 12 already present returns true, which skips
                // the insert and shows MsgExistData instead.
                if ((BLL.ProjectManager.ProductCompositionCount(this.DrpProduct.SelectedValue, this.DrpChimical.SelectedValue) == false))
                {
                    Objects.Projects.ProductComposition ProductComposition = new Objects.Projects.ProductComposition();
                    ProductComposition.ProductCode = this.DrpProduct.SelectedValue;
                    ProductComposition.ChimicalCode = this.DrpChimical.SelectedValue;
                    // Save Session
                    this.Session["CompositionSelectedProductKey"] = ProductComposition.ProductCode;
                    this.Session["CompositionSelectedChimicalKey"] = ProductComposition.ChimicalCode;
                    ProductComposition.CreatedDate = System.DateTime.Now;
                    ProductComposition.CreatedBy = this.Page.User.Identity.Name;
                    ProductComposition.ModifiedDate = System.DateTime.Now;
                    ProductComposition.ModifiedBy = this.Page.User.Identity.Name;
                    ProductComposition.LastUpdate = System.DateTime.Now;
                    // Save Record
                    BLL.ProjectManager.ProductCompositionInsert("Insert", ProductComposition);
                    // Refresh Window
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    return;
                }
                this.LblDetail.Visible = true;
                this.LblDetail.Text = Resources.Messages.MsgExistData;
            }
        }
        
        /// <summary>
        /// Colours DrpChimical's items with the profile theme. It is called again after FillDrp
        /// rebuilds the list during a postback, because click handlers run after Page_Load.
        /// </summary>
        private void SetItemsColors() {
            // Set Items Color DrpLstItem
            Objects.Commun.Commun.SetItemColor(this.DrpChimical, this.Profile.Theme);
        }
        
        /// <summary>
        /// Clears DrpProduct, then adds one item per product in the user's culture, using the label
        /// as the text and the code as the value. Finally it sorts the list.
        /// </summary>
        private void FillDrpProduct() {
            System.Collections.Generic.List<Objects.Projects.Product> ProductsList = new System.Collections.Generic.List<Objects.Projects.Product>();
            this.DrpProduct.Items.Clear();
            ProductsList = BLL.ProjectManager.ProductsList("All", this.Profile.Culture);
            foreach (Objects.Projects.Product Product in ProductsList)
            {
                this.DrpProduct.Items.Add(new System.Web.UI.WebControls.ListItem(Product.ProductLabel, Product.ProductCode));
            }
            // Sort Drp
            Objects.Commun.Commun.SortDrp(this.DrpProduct, true);
        }
        
        /// <summary>
        /// Loads the MOLECULE entries into DrpChimical and sorts them. If nothing was loaded it
        /// adds a blank item with the value "EMPTY", so the list is never empty when AddItemToDrp
        /// runs. ImgBtnSave_Click refuses to save that value.
        /// </summary>
        private void FillDrp() {
            Objects.Commun.Commun.FillDrpReferenciel("MOLECULE", this.DrpChimical);
            // Sort Drp
            Objects.Commun.Commun.SortDrp(this.DrpChimical, true);
            // Empty
            if ((this.DrpChimical.Items.Count == 0))
            {
                this.DrpChimical.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
            }
            // Add NEW Item
            Objects.Commun.Commun.AddItemToDrp(this.DrpChimical, "M");
        }
        
        /// <summary>
        /// Stores TxtLabel as a new MOLECULE entry only when no entry has that label. On success it
        /// returns to the composition panel and selects the new entry.
        /// </summary>
        protected void ImgBtnReferencielSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // Valid Page
            if ((this.Page.IsValid == true))
            {
                Objects.Commun.Referenciel Referenciel = new Objects.Commun.Referenciel();
                if ((BLL.CommunManager.ReferencielsCount("Label", this.TxtLabel.Text, "MOLECULE") == false))
                {
                    Referenciel.KeyWord = "MOLECULE";
                    // The code is a fresh number from the "REFERENCIEL" counter, converted to
                    // text.
                    Referenciel.Code = BLL.CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    Referenciel.Label = this.TxtLabel.Text;
                    Referenciel.CreatedDate = System.DateTime.Now;
                    Referenciel.CreatedBy = this.Page.User.Identity.Name;
                    Referenciel.ModifiedDate = System.DateTime.Now;
                    Referenciel.ModifiedBy = this.Page.User.Identity.Name;
                    Referenciel.LastUpdate = System.DateTime.Now;
                    // Insert
                    BLL.CommunManager.ReferencielsInsert("Insert", Referenciel);
                    // PnlNewProductComposition
                    this.PnlNewProductComposition.Visible = true;
                    this.PnlNewReferenciel.Visible = false;
                    // Fill Drp
                    this.FillDrp();
                    // Setting SelectedValue to a value that is not in the list throws in ASP.NET.
                    // The check skips the selection if the refilled list does not contain the new
                    // code.
                    if ((this.DrpChimical.Items.FindByValue(Referenciel.Code) != null))
                    {
                        this.DrpChimical.SelectedValue = Referenciel.Code;
                    }
                }
                else
                {
                    this.LblDetailReferenciel.Visible = true;
                    this.LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // <<<-- Set Items Colors -->>>
            this.SetItemsColors();
        }
        
        /// <summary>
        /// Moves DrpChimical back to its first item and shows the composition panel again. The
        /// count check avoids indexing an empty list.
        /// </summary>
        protected void ImgBtnReferencielCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // Reset
            if ((this.DrpChimical.Items.Count != 0))
            {
                this.DrpChimical.SelectedValue = this.DrpChimical.Items[0].Value;
            }
            // PnlNewProductComposition
            this.PnlNewProductComposition.Visible = true;
            this.PnlNewReferenciel.Visible = false;
        }
        
        /// <summary>
        /// The "NEW" value swaps to the referenciel panel and focuses TxtLabel. Every other value,
        /// including "EMPTY", falls to the default case, which shows the composition panel again.
        /// </summary>
        protected void DrpChimical_SelectedIndexChanged(object sender, System.EventArgs e) {
            switch (this.DrpChimical.SelectedValue)
            {
                case "NEW":
                    // Cancel
                    this.PnlNewProductComposition.Visible = false;
                    // New Referenciel
                    this.PnlNewReferenciel.Visible = true;
                    // Set Focus
                    this.TxtLabel.Focus();
                    break;
                default:
                    // Cancel
                    this.PnlNewProductComposition.Visible = true;
                    this.PnlNewReferenciel.Visible = false;
                    break;
            }
        }
    }
}
