/*
 * Builds the complete control tree of a geographical-sector list control and wires its events. The
 * tree has three parts: a menu panel with export and paging image buttons, three status labels and
 * an skmMenu; a filter panel with three filter text boxes and their buttons; and a sortable,
 * pageable grid of sector rows. The filter panel and the grid sit inside a scrolling div. The
 * framework calls FrameworkInitialize, which hands the shared string resource to the base class
 * and calls __BuildControlTree. That method calls one builder per panel or grid, and each of those
 * calls one builder per child. Each builder creates a control, stores it in the base-class field
 * of the same name, applies the page's skin, sets sizes and wires the control's event to a
 * base-class handler. Literal HTML strings are added between the children in a fixed order, and
 * that order of children and literals is what decides the rendered table layout.
 */
namespace ASP {
    using System.Drawing;
    using System.Web;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Adds the tree-building code to the code-behind class
    /// Modules_Projects_Controls_GeographicalSectorList. The fields it fills, such as ImgBtnExport
    /// or GVGeographicalSectors, and every event handler it wires, such as Row_Editing or
    /// ImgBtnFilter1_Click, belong to that base class, because this type declares only the two
    /// static fields below.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_geographicalsectorlist_ascx : Modules.Projects.Controls.Modules_Projects_Controls_GeographicalSectorList {
        
        #line 1 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
        
        
        #line default
        #line hidden
        
        #line 1 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
        
        
        #line default
        #line hidden
        /// <summary>
        /// Static flag shared by every instance of this control. It becomes true once a constructor
        /// has cached the string resource, so later constructions skip ReadStringResource.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Shared handle to this control type's string resource. The first constructor fills it and
        /// FrameworkInitialize passes it on; it stays null until a constructor has run.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Sets the control's virtual path and, on the first construction only, loads and caches
        /// the type's string resource in the static fields so later instances reuse it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_geographicalsectorlist_ascx() {
            // Records the control's location in app-relative form (starting with ~/), which the
            // template control base uses when it resolves relative paths for this control.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/GeographicalSectorList.ascx";
            // Check-then-set on the static flag. The read happens when the flag is still false and
            // is skipped once it is true, so the resource is not read again for each new instance.
            if ((global::ASP.modules_projects_controls_geographicalsectorlist_ascx.@__initialized == false)) {
                // The value lands in a static field, so every instance passes the same object to
                // SetStringResourcePointer in FrameworkInitialize.
                global::ASP.modules_projects_controls_geographicalsectorlist_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_geographicalsectorlist_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the export image button and returns it to __BuildControlPnlMenu. That method
        /// adds it as the first control in the menu table's first cell, ahead of the six paging
        /// buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 99 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Stores the new button in the base-class field, so the base class's handlers can
            // reach it directly instead of searching the tree by ID.
            this.ImgBtnExport = @__ctrl;
            #line default
            #line hidden
            
            #line 99 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // SkinID has to be set before ApplyStyleSheetSkin, because the skin is looked up by
            // this value; set afterwards, it would not be applied during this build.
            @__ctrl.SkinID = "ImgBtnExport";
            
            #line default
            #line hidden
            #line 99 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Copies the theme's skin settings for the ImgBtnExport skin onto the button. Any
            // property assigned after this line overrides the value the skin supplied.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 99 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // The ID is what FindControl matches and the base of the client-side name, so code
            // that looks the button up by the string "ImgBtnExport" depends on it staying
            // unchanged.
            @__ctrl.ID = "ImgBtnExport";
            #line 103 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Routes server-side clicks to ImgBtnExport_Click. Without this line the button would
            // still render and post back, but no server code would run for it.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the second button in the first menu cell and wires its click to
        /// ImgBtnDebut_Click. It follows the same steps as the export button: field, skin, ID,
        /// handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 92 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnDebut field that the base class reads.
            this.ImgBtnDebut = @__ctrl;
            #line default
            #line hidden
            
            #line 92 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // The skin name matches the control ID here, but the two are independent strings, so
            // renaming one does not rename the other.
            @__ctrl.SkinID = "ImgBtnDebut";
            
            #line default
            #line hidden
            #line 92 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 92 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnDebut";
            #line 96 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Click handling for this button lives entirely in ImgBtnDebut_Click on the base
            // class.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the third button in the first menu cell. Its click goes to ImgBtnPrevPage_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 85 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnPrevPage field.
            this.ImgBtnPrevPage = @__ctrl;
            #line default
            #line hidden
            
            #line 85 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // The skin name is not the same as the control ID "ImgBtnPrevPage", so the theme has
            // to define a skin under this exact name for the button to pick up its image.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            
            #line default
            #line hidden
            #line 85 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 85 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnPrevPage";
            #line 89 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Wires the click to ImgBtnPrevPage_Click. This button and ImgBtnPrés have separate
            // handlers, even though they sit next to each other.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the fourth button in the first menu cell, with its click routed to
        /// ImgBtnPrés_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 78 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnPrés field; the name contains a non-ASCII letter, and the field, ID,
            // SkinID and handler names all use it as written.
            this.ImgBtnPrés = @__ctrl;
            #line default
            #line hidden
            
            #line 78 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Skin name identical to the control ID, applied on the next line.
            @__ctrl.SkinID = "ImgBtnPrés";
            
            #line default
            #line hidden
            #line 78 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 78 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnPrés";
            #line 82 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Wires the click to ImgBtnPrés_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the fifth button in the first menu cell, with its click routed to
        /// ImgBtnSuiv_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 71 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnSuiv field.
            this.ImgBtnSuiv = @__ctrl;
            #line default
            #line hidden
            
            #line 71 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // SkinID set ahead of ApplyStyleSheetSkin so that the skin lookup can find it.
            @__ctrl.SkinID = "ImgBtnSuiv";
            
            #line default
            #line hidden
            #line 71 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 71 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnSuiv";
            #line 75 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Wires the click to ImgBtnSuiv_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the sixth button in the first menu cell, with its click routed to
        /// ImgBtnNextPage_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 64 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnNextPage field.
            this.ImgBtnNextPage = @__ctrl;
            #line default
            #line hidden
            
            #line 64 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Like the previous-page button, its skin name differs from its control ID, so the
            // theme entry must match this string exactly as written, letter case included.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            
            #line default
            #line hidden
            #line 64 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 64 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnNextPage";
            #line 68 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Wires the click to ImgBtnNextPage_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the last of the seven buttons in the first menu cell. The literal added right
        /// after it closes that cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 57 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnFin field.
            this.ImgBtnFin = @__ctrl;
            #line default
            #line hidden
            
            #line 57 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Skin name identical to the control ID.
            @__ctrl.SkinID = "ImgBtnFin";
            
            #line default
            #line hidden
            #line 57 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 57 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnFin";
            #line 61 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Wires the click to ImgBtnFin_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the first of three labels in the menu table's second cell. Nothing in this file
        /// assigns its text, so whatever it shows is set by base-class code.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            #line 43 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the LblStatus field, which the base class writes to.
            this.LblStatus = @__ctrl;
            #line default
            #line hidden
            
            #line 43 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // All three labels share the LblStandard skin, so a change to that skin affects all of
            // them.
            @__ctrl.SkinID = "LblStandard";
            
            #line default
            #line hidden
            #line 43 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 43 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // The font size is set after ApplyStyleSheetSkin, so it overrides any size the skin
            // gives: 10 pixels, built as a FontUnit wrapping a pixel Unit.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            #line 43 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // White text, again overriding the skin's color because it comes after the skin is
            // applied.
            @__ctrl.ForeColor = System.Drawing.Color.White;
            #line 43 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "LblStatus";
            #line 43 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // With AutoUpdateAfterCallBack set, Anthem re-renders this label in the response to
            // each callback. Text changed during a callback therefore reaches the browser without
            // a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the middle label of the second cell, a fixed 10-pixel element between the status
        /// label and the item-count label, with the same skin, font, color and callback update as
        /// its two neighbors.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the LblSeparator field.
            this.LblSeparator = @__ctrl;
            #line default
            #line hidden
            
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.SkinID = "LblStandard";
            
            #line default
            #line hidden
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Overrides the skin's font size with 10 pixels, matching the other two labels.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Text = "";
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // A fixed width of 10 pixels, which keeps a gap of that size between the status text
            // and the count text.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel);
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ForeColor = System.Drawing.Color.White;
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "LblSeparator";
            #line 50 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Re-rendered after each Anthem callback, like its neighbors.
            @__ctrl.AutoUpdateAfterCallBack = true;
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the third label of the second cell. The literal after it closes that cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblNbrItem() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            #line 36 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the LblNbrItem field.
            this.LblNbrItem = @__ctrl;
            #line default
            #line hidden
            
            #line 36 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.SkinID = "LblStandard";
            
            #line default
            #line hidden
            #line 36 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 36 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Same 10-pixel size as the other labels; it is applied after the skin, so it wins
            // over the skin's value.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            #line 36 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // White text overriding the skin.
            @__ctrl.ForeColor = System.Drawing.Color.White;
            #line 36 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "LblNbrItem";
            #line 36 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Re-rendered after each Anthem callback, so a count set during a callback is shown
            // right away.
            @__ctrl.AutoUpdateAfterCallBack = true;
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the skmMenu in the last, 8-pixel cell of the menu table. Unlike the buttons and
        /// labels it gets no SkinID, so ApplyStyleSheetSkin can apply only a theme's default skin
        /// for this type, if one exists.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu @__BuildControlMGeographicalSectors() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();
            #line 105 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the MGeographicalSectors field; the menu's items are not added here.
            this.MGeographicalSectors = @__ctrl;
            #line default
            #line hidden
            
            #line 105 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 105 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "MGeographicalSectors";
            #line 109 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Item clicks are handled in MGeographicalSectors_MenuItemClick on the base class.
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MGeographicalSectors_MenuItemClick);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the menu panel as one 797-by-25-pixel table row. Its first cell holds the export
        /// button and six paging buttons, the second holds the three labels, then comes a
        /// zero-width cell and an 8-pixel cell with the menu.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            #line 30 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the PnlMenu field, the first child of the whole control.
            this.PnlMenu = @__ctrl;
            #line default
            #line hidden
            
            #line 30 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.SkinID = "PnlMenu";
            
            #line default
            #line hidden
            #line 30 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 30 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "PnlMenu";
            #line 30 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // 797 pixels matches the table inside the panel, the filter panel and the grid, so all
            // of them line up.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(797, System.Web.UI.WebControls.UnitType.Pixel);
            #line 30 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // A 25-pixel height, equal to the height of the table written into the panel.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(25, System.Web.UI.WebControls.UnitType.Pixel);
            // The panel takes its children through IParserAccessor. Each AddParsedSubObject call
            // appends one child, so the order of these calls is the order in which the HTML is
            // rendered.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and its first cell, 250 pixels wide and vertically centered, which
            // holds the seven image buttons.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 797px; height:" +
                    " 25px;\">\r\n    <tr>\r\n        <td style=\"height: 20px;width:250px\" valign=\"middle\">\r\n " +
                    "           "));
            // Each builder runs just before its result is added, so the field it fills is set by
            // the time the control is placed.
            Anthem.ImageButton @__ctrl1 = this.@__BuildControlImgBtnExport();
            #line 100 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl1);
            #line 104 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Whitespace literals between buttons become text nodes, which put a small gap between
            // the inline images in the browser.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // Second button placed: ImgBtnDebut.
            Anthem.ImageButton @__ctrl2 = this.@__BuildControlImgBtnDebut();
            #line 93 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl2);
            #line 97 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // Third button placed: ImgBtnPrevPage.
            Anthem.ImageButton @__ctrl3 = this.@__BuildControlImgBtnPrevPage();
            #line 86 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl3);
            #line 90 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // Fourth button placed: ImgBtnPrés.
            Anthem.ImageButton @__ctrl4 = this.@__BuildControlImgBtnPrés();
            #line 79 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl4);
            #line 83 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // Fifth button placed: ImgBtnSuiv.
            Anthem.ImageButton @__ctrl5 = this.@__BuildControlImgBtnSuiv();
            #line 72 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl5);
            #line 76 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // Sixth button placed: ImgBtnNextPage.
            Anthem.ImageButton @__ctrl6 = this.@__BuildControlImgBtnNextPage();
            #line 65 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl6);
            #line 69 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // Seventh and last button of the first cell: ImgBtnFin.
            Anthem.ImageButton @__ctrl7 = this.@__BuildControlImgBtnFin();
            #line 58 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl7);
            #line 62 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // This literal closes the button cell and opens the label cell, which is top-aligned
            // and left-aligned. Moving a control to the other side of it moves that control into
            // the other cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                </td>\r\n                <td style=\"height: 22px\" valign=\"top" +
                    "\" align=\"left\">\r\n            "));
            // First label placed: LblStatus.
            Anthem.Label @__ctrl8 = this.@__BuildControlLblStatus();
            #line 44 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl8);
            #line 48 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // Middle label placed: LblSeparator, the 10-pixel gap.
            Anthem.Label @__ctrl9 = this.@__BuildControlLblSeparator();
            #line 51 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl9);
            #line 55 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // Last label placed: LblNbrItem.
            Anthem.Label @__ctrl10 = this.@__BuildControlLblNbrItem();
            #line 37 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl10);
            #line 41 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Closes the label cell, adds a zero-width cell, and opens the 8-pixel, top-aligned
            // cell that holds the menu.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n        </td>\r\n        <td style=\"width: 0px; height: 25px;\">\r\n  " +
                    "          </td>\r\n        <td valign=\"top\" style=\"width: 8px; height: 22px;\">\r" +
                    "\n            "));
            // The menu is the last control in the panel.
            skmMenu.Menu @__ctrl11 = this.@__BuildControlMGeographicalSectors();
            #line 106 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl11);
            #line 110 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Closes the menu cell, the row and the table. Without this literal the table markup
            // would be left open and spill into the HTML that follows.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n</table>\r\n"));
            #line 111 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Returns the filled panel to __BuildControlTree, which places it above the scrolling
            // div.
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the first filter box, 369 pixels wide, in the filter table's first cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            #line 126 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the TxtFilterLabel field.
            this.TxtFilterLabel = @__ctrl;
            #line default
            #line hidden
            
            #line 126 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // The box gets no SkinID, so only a default skin for this type can apply.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 126 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "TxtFilterLabel";
            #line 126 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // 369 pixels equals the cell width and the width of the first three grid columns: 20
            // (edit) + 20 (delete) + 349 (Label) = 389, less the 20-pixel button cell that follows
            // it. The box and its button together therefore span those columns.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(369, System.Web.UI.WebControls.UnitType.Pixel);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the button beside the first filter box, in a 20-pixel centered cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 129 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnFilter1 field.
            this.ImgBtnFilter1 = @__ctrl;
            #line default
            #line hidden
            
            #line 129 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // All three filter buttons use the same ImgBtnFilter skin.
            @__ctrl.SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            #line 129 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 129 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnFilter1";
            #line 130 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Routes the click to ImgBtnFilter1_Click. The other two filter buttons are wired to
            // this same handler.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the second filter box, 188 pixels wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterIMS() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            #line 135 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the TxtFilterIMS field.
            this.TxtFilterIMS = @__ctrl;
            #line default
            #line hidden
            
            #line 135 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 135 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "TxtFilterIMS";
            #line 135 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // 188 plus the 20-pixel button cell gives 208, the width of the IMS grid column, so
            // this box and its button sit above that column.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(188, System.Web.UI.WebControls.UnitType.Pixel);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the button beside the IMS filter box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 138 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnFilter2 field.
            this.ImgBtnFilter2 = @__ctrl;
            #line default
            #line hidden
            
            #line 138 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            #line 138 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 138 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnFilter2";
            #line 139 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Wired to ImgBtnFilter1_Click, the handler of the first filter button, so a click on
            // any of the three filter buttons runs the same code.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the third filter box, 180 pixels wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterETMS() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            #line 144 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the TxtFilterETMS field.
            this.TxtFilterETMS = @__ctrl;
            #line default
            #line hidden
            
            #line 144 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 144 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "TxtFilterETMS";
            #line 144 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // 180 plus 20 gives 200, the width left for the ETMS column: 797 minus 20, 20, 349 and
            // 208 (597 in all) leaves 200.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180, System.Web.UI.WebControls.UnitType.Pixel);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the button beside the ETMS filter box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 147 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the ImgBtnFilter3 field.
            this.ImgBtnFilter3 = @__ctrl;
            #line default
            #line hidden
            
            #line 147 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.SkinID = "ImgBtnFilter";
            
            #line default
            #line hidden
            #line 147 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 147 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "ImgBtnFilter3";
            #line 148 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Also runs ImgBtnFilter1_Click, like ImgBtnFilter2.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the filter panel: a 20-pixel-high, white, 797-pixel-wide strip holding one table
        /// row with three filter boxes, each followed by its filter button, in the order Label,
        /// IMS, ETMS.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            #line 116 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the PnlFilter field.
            this.PnlFilter = @__ctrl;
            #line default
            #line hidden
            
            #line 116 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 116 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "PnlFilter";
            #line 116 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.BackColor = System.Drawing.Color.White;
            #line 116 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Two CSS classes are set in one string separated by a space; this panel, like the
            // grid header, gets a class named FixedFilter.
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            #line 116 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // The 20-pixel height matches the height of every cell in the filter table.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            #line 116 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Same 797-pixel width as the menu panel and the grid.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(797, System.Web.UI.WebControls.UnitType.Pixel);
            // As in the menu panel, the order of the calls below is the order of the rendered
            // markup.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the filter table and its first cell, 369 pixels wide, for the Label filter
            // box.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\" height: " +
                    "20px\">\r\n        <tr>\r\n            <td style=\"width: 369px; height: 20px\">\r\n      " +
                    "          "));
            // First filter box placed.
            AnthemExtensions.FilterTextBox @__ctrl1 = this.@__BuildControlTxtFilterLabel();
            #line 127 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl1);
            #line 131 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Closes the first cell and opens the 20-pixel centered cell for the first filter
            // button.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\"" +
                    " valign=\"middle\" align=\"center\">\r\n            "));
            // First filter button placed.
            Anthem.ImageButton @__ctrl2 = this.@__BuildControlImgBtnFilter1();
            #line 128 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl2);
            #line 132 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Opens the 188-pixel cell for the IMS filter box.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n            <td style=\"width: 188px; height: 20p" +
                    "x\">\r\n                "));
            // IMS filter box placed.
            AnthemExtensions.FilterTextBox @__ctrl3 = this.@__BuildControlTxtFilterIMS();
            #line 136 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl3);
            #line 140 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Opens the 20-pixel centered cell for the second filter button.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n            <td style=\"width: 20px; height: 20" +
                    "px\" valign=\"middle\" align=\"center\">\r\n            "));
            // Second filter button placed.
            Anthem.ImageButton @__ctrl4 = this.@__BuildControlImgBtnFilter2();
            #line 137 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl4);
            #line 141 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Opens the ETMS filter cell, which has no width of its own and takes the rest of the
            // row.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n             <td style=\"height: 20px\">\r\n      " +
                    "          "));
            // ETMS filter box placed.
            AnthemExtensions.FilterTextBox @__ctrl5 = this.@__BuildControlTxtFilterETMS();
            #line 145 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl5);
            #line 149 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Opens the 20-pixel centered cell for the third filter button.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n             <td style=\"width: 20px; height: 20" +
                    "px\" valign=\"middle\" align=\"center\">\r\n            "));
            // Third filter button placed.
            Anthem.ImageButton @__ctrl6 = this.@__BuildControlImgBtnFilter3();
            #line 146 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl6);
            #line 150 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Closes the last cell, the row and the table.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n        </tr>\r\n    </table>\r\n"));
            #line 151 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Returns the panel to __BuildControlTree, which puts it first inside the scrolling
            // div, above the grid.
            return @__ctrl;
        }
        
        /// <summary>
        /// Styles the grid's header row. It is passed the grid's HeaderStyle object and changes it
        /// in place rather than returning a new one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 172 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Two classes in one string; the header gets FixedHeader alongside the same form-label
            // class the filter panel uses.
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Builds the edit button for one grid row. The template calls it each time a row is
        /// created, so every row gets its own button, and none is stored in a field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 182 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Points the button at this user control, so the handler binding and any relative
            // paths resolve against it, even though the button sits inside a grid row.
            @__ctrl.TemplateControl = this;
            #line default
            #line hidden
            
            #line 182 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Skin for the per-row edit image.
            @__ctrl.SkinID = "ImgBtnEditGrid";
            
            #line default
            #line hidden
            #line 182 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 182 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Every row's button gets the ID "ImgBtnEdit". Each grid row is its own naming
            // container, so the rendered names still differ, and FindControl must be called on a
            // row, not on the grid.
            @__ctrl.ID = "ImgBtnEdit";
            #line 190 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Every row's edit button runs Row_Editing. Which row was clicked has to be worked out
            // from the sender, for example its NamingContainer row, since the handler is the same
            // for all rows.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Editing);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Body of the edit column's item template: whitespace, the edit button, whitespace, added
        /// to the container passed in, which is the row's cell content.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control5(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // A fresh button for each call, so rows never share one instance.
            Anthem.ImageButton @__ctrl1 = this.@__BuildControl__control6();
            #line 181 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl1);
            #line 191 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            \r\n        "));
        }
        
        /// <summary>
        /// Sets the edit column's item cells to 20 pixels by changing the ItemStyle passed in.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control7(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 179 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Builds the edit column as a TemplateField. Its cells are filled by
        /// __BuildControl__control5 for each row and are 20 pixels wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control4() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            System.Web.UI.CompiledBindableTemplateBuilder templateBuilder1;
            
            // The template builder calls __BuildControl__control5 each time the template is
            // instantiated. The null second argument means no method is given to extract values
            // back from the template for two-way binding.
            templateBuilder1 = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control5), null);
            #line 180 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ItemTemplate = templateBuilder1;
            #line default
            #line hidden
            // The width is applied to the field's ItemStyle, so it affects data cells only and not
            // the header cell.
            this.@__BuildControl__control7(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the delete button for one grid row, created fresh for each row like the edit
        /// button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control10() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            #line 196 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Resolves the handler and paths against this user control, as for the edit button.
            @__ctrl.TemplateControl = this;
            #line default
            #line hidden
            
            #line 196 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Skin for the per-row delete image.
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            
            #line default
            #line hidden
            #line 196 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 196 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // The ID "ImgBtnDelete" repeats in each row; each row's naming container keeps the
            // rendered names apart.
            @__ctrl.ID = "ImgBtnDelete";
            #line 203 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Every row's delete button runs Row_Deleting, which has to identify its row from the
            // sender.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Body of the delete column's item template: whitespace, the delete button, whitespace.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control9(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            // One new delete button for each template instantiation.
            Anthem.ImageButton @__ctrl1 = this.@__BuildControl__control10();
            #line 195 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl1);
            #line 205 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            \r\n            "));
        }
        
        /// <summary>
        /// Sets the delete column's item cells to 20 pixels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control11(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 193 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Builds the delete column as a TemplateField filled by __BuildControl__control9, 20
        /// pixels wide, with no two-way value extraction.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control8() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            System.Web.UI.CompiledBindableTemplateBuilder templateBuilder1;
            
            // Same template pattern as the edit column, but with the delete body.
            templateBuilder1 = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control9), null);
            #line 194 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ItemTemplate = templateBuilder1;
            #line default
            #line hidden
            this.@__BuildControl__control11(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the SectorCode column, which is bound and sortable by name but hidden.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control12() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            
            #line 210 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Binds to the SectorCode field of each data row.
            @__ctrl.DataField = "SectorCode";
            #line 210 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // A hidden bound column renders no cells, so a row's sector code cannot be read from
            // its cells. DataKeyNames on the grid keeps it available for each row instead.
            @__ctrl.Visible = false;
            #line 210 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Because the column is hidden, no header link is rendered for it, so this sort
            // expression is never sent by a header click on this column.
            @__ctrl.SortExpression = "SectorCode";
            #line 210 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.HeaderText = "SectorCode";
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the Label column's data cells to 349 pixels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control14(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 213 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(349, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Builds the visible Label column, bound and sorted by the Label field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control13() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            
            #line 211 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Label is also the grid's second data key, so each row's value is kept in DataKeys as
            // well as shown in the cell.
            @__ctrl.DataField = "Label";
            #line 211 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.SortExpression = "Label";
            #line 211 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.HeaderText = "Label";
            #line default
            #line hidden
            // 349 pixels, which together with the two 20-pixel icon columns lines up with the
            // 369-pixel filter box and its 20-pixel button.
            this.@__BuildControl__control14(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the IMS column's data cells to 208 pixels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control16(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            
            #line 223 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(208, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Builds the IMS column, bound and sorted by the IMS field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control15() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            
            #line 221 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.DataField = "IMS";
            #line 221 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.SortExpression = "IMS";
            #line 221 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.HeaderText = "IMS";
            #line default
            #line hidden
            // 208 pixels, matching the 188-pixel IMS filter box plus its 20-pixel button.
            this.@__BuildControl__control16(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the ETMS column, bound and sorted by the ETMS field. It has no width of its own,
        /// so it takes what is left of the 797-pixel grid, about 200 pixels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control17() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            
            #line 231 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.DataField = "ETMS";
            #line 231 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.SortExpression = "ETMS";
            #line 231 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.HeaderText = "ETMS";
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the grid's column collection in order. A column's position here is its cell index
        /// in every row: edit 0, delete 1, SectorCode 2, Label 3, IMS 4, ETMS 5. Inserting or
        /// moving a column shifts every index after it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            
            #line 177 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Edit template column, index 0.
            System.Web.UI.WebControls.TemplateField @__ctrl1 = @__ctrl1 = this.@__BuildControl__control4();
            
            #line default
            #line hidden
            
            #line 177 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Add(@__ctrl1);
            
            #line default
            #line hidden
            
            #line 192 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Delete template column, index 1.
            System.Web.UI.WebControls.TemplateField @__ctrl2 = @__ctrl2 = this.@__BuildControl__control8();
            
            #line default
            #line hidden
            
            #line 192 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Add(@__ctrl2);
            
            #line default
            #line hidden
            
            #line 206 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Hidden SectorCode column, index 2; it still counts toward the indexes of the columns
            // after it, even though it renders no cells.
            System.Web.UI.WebControls.BoundField @__ctrl3 = @__ctrl3 = this.@__BuildControl__control12();
            
            #line default
            #line hidden
            
            #line 206 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Add(@__ctrl3);
            
            #line default
            #line hidden
            
            #line 208 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Label column, index 3.
            System.Web.UI.WebControls.BoundField @__ctrl4 = @__ctrl4 = this.@__BuildControl__control13();
            
            #line default
            #line hidden
            
            #line 208 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Add(@__ctrl4);
            
            #line default
            #line hidden
            
            #line 218 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // IMS column, index 4.
            System.Web.UI.WebControls.BoundField @__ctrl5 = @__ctrl5 = this.@__BuildControl__control15();
            
            #line default
            #line hidden
            
            #line 218 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Add(@__ctrl5);
            
            #line default
            #line hidden
            
            #line 228 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // ETMS column, index 5, the last one.
            System.Web.UI.WebControls.BoundField @__ctrl6 = @__ctrl6 = this.@__BuildControl__control17();
            
            #line default
            #line hidden
            
            #line 228 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.Add(@__ctrl6);
            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Builds the sector grid with explicit columns, sorting, paging without its own pager row,
        /// two data keys for each row, and handlers for row binding, sorting and selection.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVGeographicalSectors() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Fills the GVGeographicalSectors field, through which the base class binds data and
            // reads keys.
            this.GVGeographicalSectors = @__ctrl;
            #line default
            #line hidden
            
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.ID = "GVGeographicalSectors";
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Paging is on, so the grid shows one page of rows at a time, chosen by PageIndex.
            @__ctrl.AllowPaging = true;
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // The built-in pager row is hidden, so moving between pages depends on code outside
            // the grid, such as the handlers wired to the menu panel's paging buttons.
            @__ctrl.PagerSettings.Visible = false;
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // With sorting on, the headers of columns that have a SortExpression become links that
            // raise Sorting, handled by GVGeographicalSectors_Sorting.
            @__ctrl.AllowSorting = true;
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Each row's DataKey holds SectorCode and Label in that order, so
            // DataKeys[i].Values[0] is the code and Values[1] is the label. This is the only place
            // in this file where the hidden sector code stays reachable for each row.
            @__ctrl.DataKeyNames = new string[] {
                    "SectorCode",
                    "Label"};
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // 797 pixels, the width shared by both panels and the scrolling div.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(797, System.Web.UI.WebControls.UnitType.Pixel);
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Columns are not generated from the data; only the six columns added by
            // __BuildControl__control3 appear, so a new data field shows up only after a column is
            // added there.
            @__ctrl.AutoGenerateColumns = false;
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Row clicks are set to the ClientSelect mode of this grid type.
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.ClientSelect;
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.AscImage = "";
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.DescImage = "";
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.HidePagerOnOnePage = false;
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.TotalRecordString = "";
            #line 154 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__ctrl.UseCoolPager = false;
            #line 171 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Applies the header CSS class to the grid's HeaderStyle before the columns are added.
            this.@__BuildControl__control2(@__ctrl.HeaderStyle);
            #line 174 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Adds the six columns to the grid's Columns collection, in the order that sets their
            // cell indexes.
            this.@__BuildControl__control3(@__ctrl.Columns);
            #line 163 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // GVGeographicalSectors_RowDataBound runs once for each row as it is bound, after the
            // bound fields have filled their cells.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVGeographicalSectors_RowDataBound);
            #line 165 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // A header click raises Sorting with the column's sort expression: SectorCode, Label,
            // IMS or ETMS.
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVGeographicalSectors_Sorting);
            #line 166 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Row selection raises SelectedIndexChanging, which runs before SelectedIndex changes,
            // so the handler can still cancel the selection.
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVGeographicalSectors_SelectedIndexChanging);
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Assembles the whole control: the menu panel first, then a scrolling div that holds the
        /// filter panel and the grid. The menu therefore stays outside the scrolled area.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_projects_controls_geographicalsectorlist_ascx @__ctrl) {
            // The menu panel is built before the parser accessor is taken, then added as the
            // control's first child.
            Anthem.Panel @__ctrl1 = this.@__BuildControlPnlMenu();
            #line 27 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Children are added to this control through its own IParserAccessor, in render order.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            #line 29 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl1);
            #line 29 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Opens a 797-by-417-pixel div with overflow set to auto and no borders. The filter
            // panel and grid scroll inside it, and each scroll calls the client function
            // setScrollPos1.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 797px; BORDER-TOP-STYLE: non" +
                    "e; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 417px; BORDER-BOTTOM" +
                    "-STYLE: none\"  onscroll=\"setScrollPos1();\">\r\n    "));
            // Filter panel placed first inside the div, above the grid.
            Anthem.Panel @__ctrl2 = this.@__BuildControlPnlFilter();
            #line 114 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl2);
            #line 114 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            // The grid follows the filter panel inside the div.
            AnthemExtensions.GridView @__ctrl3 = this.@__BuildControlGVGeographicalSectors();
            #line 152 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            @__parser.AddParsedSubObject(@__ctrl3);
            #line 235 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
            // Closes the scrolling div. Anything added after this line would render below the div
            // and outside the scrolled area.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n  </div>"));
            #line 249 "C:\SNAP-TRACK-TEST\Modules\Projects\Controls\GeographicalSectorList.ascx"
        }
        
        /// <summary>
        /// Runs the base initialization first, then hands over the shared string resource, then
        /// builds the tree, so the resource pointer is in place before any child is created.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Passes the string resource cached by the constructor, with offset 0, to the template
            // control base.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_geographicalsectorlist_ascx.@__stringResource, 0);
            // Builds all child controls and wires their events, which fills every base-class field
            // that the handlers use.
            this.@__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
