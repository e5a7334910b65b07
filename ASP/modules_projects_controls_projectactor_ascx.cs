/*
 * Builds the fixed set of child controls that make up the ProjectActor user control. The result is
 * three panels and a hidden grid, each filled with Anthem, skmMenu and AnthemExtensions controls
 * placed between pieces of literal HTML table markup. FrameworkInitialize prepares the base class,
 * points the control at a string resource that all instances share, and then runs
 * __BuildControlTree. That method calls one builder per top-level child, and each panel builder
 * calls the builders of the controls nested inside it. Every builder stores its new control in the
 * matching inherited field, applies the page theme skin, sets layout and wires click events to
 * handlers on the base class. The base class logic therefore acts on the very instances that
 * render, in the order they were added.
 */
namespace ASP {
    using System.Web;
    using System.Web.SessionState;
    using Anthem;
    using skmMenu;
    using System.Web.UI;
    using AnthemExtensions;
    using System.Drawing;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Derives from Modules_Projects_Controls_ProjectActor, which declares the control fields
    /// assigned below and the event handlers wired to them, so this class only creates, configures
    /// and places those controls.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_projectactor_ascx : Modules.Projects.Controls.Modules_Projects_Controls_ProjectActor {
        
        /// <summary>
        /// Static, so it is shared by every instance of this control in the application domain, not
        /// per request; it records whether __stringResource has already been read.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Holds the object returned by ReadStringResource and is handed to
        /// SetStringResourcePointer in FrameworkInitialize; the resource-based literals in PnlBody
        /// are read from it, so it must be set before any control tree is built.
        /// </summary>
        private static object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_projectactor_ascx() {
            // Set on every instance, because the virtual path identifies which markup file this
            // control corresponds to.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProjectActor.ascx";
            // Only the first instance to reach this point reads the resource; every later instance
            // skips the read and reuses the cached static value.
            if ((global::ASP.modules_projects_controls_projectactor_ascx.__initialized == false)) {
                global::ASP.modules_projects_controls_projectactor_ascx.__stringResource = this.ReadStringResource();
                // The flag is raised only after the resource is stored, so a true flag means the
                // field has already been filled by the preceding line.
                global::ASP.modules_projects_controls_projectactor_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the export button; it starts with Visible set to false, so it renders only if
        /// other code later sets Visible to true on the ImgBtnExport field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            // The field is assigned before any property is set, so the base class and the tree
            // refer to the same instance from the start.
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            // The skin is applied right after SkinID is set and before the explicit properties
            // below, so explicit values such as Height override anything the theme skin sets for
            // the same property.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            // Clicks go to the inherited ImgBtnExport_Click handler; without this line the button
            // would post back but nothing would react.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the cancel button with its own skin; unlike the export button it is visible by
        /// default and its clicks reach ImgBtnCancel_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnCancel() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the bold 11px Verdana label in the top strip; its text starts empty, so nothing
        /// shows until code assigns LblProjectManager.Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblProjectManager() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblProjectManager = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProjectManager";
            // Font settings come after ApplyStyleSheetSkin, so they win over any font the
            // LblStandard skin defines.
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the skmMenu menu with no SkinID, so ApplyStyleSheetSkin can only apply a default
        /// skin for the menu type if the theme defines one; item clicks are routed to
        /// MnuPrjIntervening_MenuItemClick.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu __BuildControlMnuPrjIntervening() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();
            this.MnuPrjIntervening = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuPrjIntervening";
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuPrjIntervening_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 470 by 20 pixel top strip as a one-row, four-cell table: the export and
        /// cancel buttons share the first cell, the second is empty, the third holds
        /// LblProjectManager and the last holds the menu.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlAuthorization() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlAuthorization = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlAuthorization";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(470, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor, the same path parsed markup uses; each
            // AddParsedSubObject appends, so the call order below is exactly the render order
            // inside the panel.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 470px" +
                        "; height: 20px;\">\r\n        <tr>\r\n            <td style=\"width: 152px; height: " +
                        "20px;\" valign=\"middle\">\r\n                "));
            Anthem.ImageButton @__ctrl1;
            // Each child builder is called at the point where its control must sit between the
            // surrounding literal fragments, which is why builders and literals alternate.
            @__ctrl1 = this.__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 150px; height: 20px\">\r\n   " +
                        "         </td>\r\n            <td style=\"width: 250px; height: 20px;\">\r\n      " +
                        "          "));
            Anthem.Label @__ctrl3;
            @__ctrl3 = this.__BuildControlLblProjectManager();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 0px; height: 20px;\" valign=\"top\">\r\n      " +
                        "          "));
            skmMenu.Menu @__ctrl4;
            @__ctrl4 = this.__BuildControlMnuPrjIntervening();
            @__parser.AddParsedSubObject(@__ctrl4);
            // Closes the row and the table opened in the first literal; the literal fragments only
            // form valid HTML when all of them are added in this sequence.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the heading label above the LstDoctor list, with the fixed text "Médecins" and
        /// the same bold 11px Verdana styling as the other labels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDoctor() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDoctor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDoctor";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "Médecins";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the heading label above the intervening filter and list, with the fixed text
        /// "Intervenants".
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblIntrevening() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblIntrevening = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblIntrevening";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "Intervenants";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the 200 by 230 pixel LstDoctor list; SelectionMode is left at the ListBox
        /// default of single selection, and AutoCallBack makes a change of selection post back
        /// through an Anthem callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstDoctor() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstDoctor = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstDoctor";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(230, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the first of the two buttons between LstDoctor and the intervening column; its
        /// clicks reach ImgBtnInterveningSelectDroite_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnInterveningSelectDroite() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnInterveningSelectDroite = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectDroite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnInterveningSelectDroite";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnInterveningSelectDroite_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the second button of that pair, shown below the first after a line break; its
        /// clicks reach ImgBtnInterveningSelectGauche_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnInterveningSelectGauche() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnInterveningSelectGauche = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectGauche";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnInterveningSelectGauche";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnInterveningSelectGauche_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the 180px AnthemExtensions FilterTextBox that sits beside ImgBtnFilter above
        /// LstIntrevening.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterIntervening() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterIntervening = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterIntervening";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the filter button; it has no text-change wiring here, so the filter text reaches
        /// the server through the ImgBtnFilter_Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates LstIntrevening with Multiple selection, so more than one item can be selected at
        /// once, unlike LstDoctor; it is 200px tall, 30px shorter than LstDoctor.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstIntrevening() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstIntrevening = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstIntrevening";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates a second label with the same "Unité de soins" text as LblUnit; this one heads
        /// LstSelectedUnit in the left column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblSelectedUnit() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblSelectedUnit = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSelectedUnit";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "Unité de soins";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates LstSelectedUnit in single-selection mode; AutoUpdateAfterCallBack makes Anthem
        /// re-render it after every callback, so items the server adds or removes during a callback
        /// appear without a full page reload.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstSelectedUnit() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstSelectedUnit = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstSelectedUnit";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
            // A 9px font is set explicitly, smaller than the 11px labels, and overrides whatever
            // size the LstStandard skin gives.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the first of the two buttons between LstSelectedUnit and LstUnit; it reuses the
        /// ImgBtnSelectDroite skin of the intervening pair but raises its own
        /// ImgBtnSelectDroite_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelectDroite() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSelectDroite = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectDroite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectDroite";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectDroite_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the second button of that pair, which reuses the ImgBtnSelectGauche skin and
        /// raises ImgBtnSelectGauche_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelectGauche() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSelectGauche = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectGauche";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectGauche";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectGauche_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the heading label for LstUnit in the right-hand column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblUnit() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblUnit = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblUnit";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "Unité de soins";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates LstUnit; it combines Multiple selection with AutoUpdateAfterCallBack, so several
        /// units can be selected and the list is re-rendered after each callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstUnit() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstUnit = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstUnit";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 470px body panel as a table: a header row of labels, then a row with
        /// LstDoctor, the intervening buttons, and a nested area with filter box, filter button and
        /// LstIntrevening, followed by the unit lists and their buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlBody() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlBody = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlBody";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(470, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" height=\"200px\">\r" +
                        "\n        <tr>\r\n            <td align=\"left\" style=\"width: 200px; height: 20" +
                        "px\" valign=\"top\">\r\n                "));
            Anthem.Label @__ctrl1;
            @__ctrl1 = this.__BuildControlLblDoctor();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 50px; height: 20px\" align=\"center\" va" +
                        "lign=\"middle\">\r\n            </td>\r\n            <td align=\"left\" style=\"width" +
                        ": 220px; height: 20px\" valign=\"top\">\r\n                "));
            Anthem.Label @__ctrl2;
            @__ctrl2 = this.__BuildControlLblIntrevening();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td align=\"left\" style=" +
                        "\"width: 200px; height: 180px\" valign=\"top\">\r\n                "));
            Anthem.ListBox @__ctrl3;
            @__ctrl3 = this.__BuildControlLstDoctor();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 50px; height: 180px\" align=\"center" +
                        "\" valign=\"middle\">\r\n                "));
            Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.__BuildControlImgBtnInterveningSelectDroite();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));
            Anthem.ImageButton @__ctrl5;
            @__ctrl5 = this.__BuildControlImgBtnInterveningSelectGauche();
            @__parser.AddParsedSubObject(@__ctrl5);
            // Inserts literal markup taken from the shared string resource at the offset and
            // length given by the first two arguments; this only works because FrameworkInitialize
            // set the resource pointer before building the tree.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(2312, 323, true));
            AnthemExtensions.FilterTextBox @__ctrl6;
            @__ctrl6 = this.__BuildControlTxtFilterIntervening();
            @__parser.AddParsedSubObject(@__ctrl6);
            // This fragment closes a cell that was opened inside the resource-based literal above,
            // so the two fragments must stay adjacent and in this order.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                        <td style=\"width: 40" +
                        "px; height: 20px\" align=\"left\" valign=\"bottom\">\r\n                           " +
                        " "));
            Anthem.ImageButton @__ctrl7;
            @__ctrl7 = this.__BuildControlImgBtnFilter();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                    </tr>\r\n            " +
                        "        <tr>\r\n                        <td colspan=\"2\" style=\"width: 220px; h" +
                        "eight: 180px\">\r\n                            "));
            Anthem.ListBox @__ctrl8;
            @__ctrl8 = this.__BuildControlLstIntrevening();
            @__parser.AddParsedSubObject(@__ctrl8);
            // A second slice of the shared string resource, read the same way, sits between
            // LstIntrevening and LblSelectedUnit and supplies the markup that separates them.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(2635, 327, true));
            Anthem.Label @__ctrl9;
            @__ctrl9 = this.__BuildControlLblSelectedUnit();
            @__parser.AddParsedSubObject(@__ctrl9);
            // LstSelectedUnit is appended directly after its label with no literal in between, so
            // the two render side by side in the same cell.
            Anthem.ListBox @__ctrl10;
            @__ctrl10 = this.__BuildControlLstSelectedUnit();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 40px\" align=\"center\" valign=\"middle\"" +
                        ">\r\n                "));
            Anthem.ImageButton @__ctrl11;
            @__ctrl11 = this.__BuildControlImgBtnSelectDroite();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));
            Anthem.ImageButton @__ctrl12;
            @__ctrl12 = this.__BuildControlImgBtnSelectGauche();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 200px\">\r\n                "));
            Anthem.Label @__ctrl13;
            @__ctrl13 = this.__BuildControlLblUnit();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ListBox @__ctrl14;
            @__ctrl14 = this.__BuildControlLstUnit();
            @__parser.AddParsedSubObject(@__ctrl14);
            // Closes the last row and the body table; the right-hand column holds LblUnit above
            // LstUnit, separated only by whitespace.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the detail label with red text and no SkinID, so only a default Label skin from
        /// the theme can apply. AutoUpdateAfterCallBack makes any text set during a callback show
        /// at once, and its text starts empty.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDetail() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 470 by 20 pixel bottom strip, which uses the same PnlMenu skin as the top
        /// strip and contains only LblDetail between whitespace literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlDetail() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(470, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Anthem.Label @__ctrl1;
            @__ctrl1 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets a 100px item width for the ProjectTitle column's cells; it receives the field's
        /// existing ItemStyle and changes it in place rather than returning a new style.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control4(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Creates the ProjectTitle column, using the same name as DataField, header text and sort
        /// expression, so the header shows the raw field name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control3() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ProjectTitle";
            @__ctrl.HeaderText = "ProjectTitle";
            @__ctrl.SortExpression = "ProjectTitle";
            this.__BuildControl__control4(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets a 100px item width for the ActorName column's cells, in the same way as the
        /// ProjectTitle style.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control6(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Creates the ActorName column with the same pattern as ProjectTitle.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control5() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ActorName";
            @__ctrl.HeaderText = "ActorName";
            @__ctrl.SortExpression = "ActorName";
            this.__BuildControl__control6(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets a 100px item width for the RoleLabel column's cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control8(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Creates the RoleLabel column; the data bound to the grid must expose a field or property
        /// with this name, because a BoundField throws at data binding when its DataField is not
        /// found.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control7() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "RoleLabel";
            @__ctrl.HeaderText = "RoleLabel";
            @__ctrl.SortExpression = "RoleLabel";
            this.__BuildControl__control8(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the grid's column collection; the Add order fixes the column order as
        /// ProjectTitle, ActorName, RoleLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.BoundField @__ctrl1;
            @__ctrl1 = this.__BuildControl__control3();
            @__ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.BoundField @__ctrl2;
            @__ctrl2 = this.__BuildControl__control5();
            @__ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.BoundField @__ctrl3;
            @__ctrl3 = this.__BuildControl__control7();
            @__ctrl.Add(@__ctrl3);
        }
        
        /// <summary>
        /// Creates the grid hidden, so it never renders unless something later sets Visible to
        /// true.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGvPrjIntrevening() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GvPrjIntrevening = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GvPrjIntrevening";
            // With automatic columns off, only the three BoundFields added below are shown, and
            // any other fields in the bound data are ignored.
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(140, System.Web.UI.WebControls.UnitType.Pixel);
            // Columns are added after AutoGenerateColumns is turned off and before the grid is
            // returned, so the grid is complete when it enters the tree.
            this.__BuildControl__control2(@__ctrl.Columns);
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the four top-level children to this control in render order: PnlAuthorization,
        /// PnlBody, PnlDetail, then the hidden GvPrjIntrevening, each followed by a newline
        /// literal. The parameter is always this instance, passed in from FrameworkInitialize.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_controls_projectactor_ascx @__ctrl) {
            Anthem.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlAuthorization();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__ctrl2;
            @__ctrl2 = this.__BuildControlPnlBody();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__ctrl3;
            @__ctrl3 = this.__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            AnthemExtensions.GridView @__ctrl4;
            @__ctrl4 = this.__BuildControlGvPrjIntrevening();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// The order of steps matters here: the base initialization runs first, then the string
        /// resource pointer is set, and only then is the tree built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Must come before __BuildControlTree, because the resource-based literals in PnlBody
            // read their text from this pointer at offset 0 onward.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_projectactor_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
