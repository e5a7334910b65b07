/*
 * Builds the fixed control tree of a question-library detail user control: a docking manager, then
 * one detail panel that holds a menu strip and a two-cell table, each cell containing a docking
 * zone with a header panel and one dockable object. The control tree is built once, from
 * FrameworkInitialize, by nested builder methods; each one creates a control, stores it in an
 * inherited field where one exists, applies the page's style sheet skin, sets explicit properties
 * and adds child controls in document order. The two dockable objects fill their content through
 * template methods, which run only when the template is instantiated. State shared across
 * instances is limited to a string resource read on first construction; one panel header reads
 * literal text from that resource. Radio lists and labels use Anthem properties to send changes
 * back by callback and to re-render after callbacks, and their change events go to handlers in the
 * base class.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using Anthem;
    using Telerik.WebControls;
    using System.Drawing;
    using Modules.Projects.Controls;


    /// <summary>
    /// The concrete control class for QuestionLibraryDetail.ascx: it derives from the code-behind
    /// class, fills that class's control fields (RDM, PnlMenu, RadDockingZone0 and others) during
    /// tree building, and wires their events to the code-behind's handlers.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionlibrarydetail_ascx : Modules.Projects.Controls.Modules_Projects_Controls_QuestionLibraryDetail {
        
        /// <summary>
        /// Static flag shared by every instance; once set, later constructors skip reading the
        /// string resource.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the string resource for the whole type; FrameworkInitialize passes it to
        /// SetStringResourcePointer before any literal is built from it.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Sets the control's virtual path, then loads the string resource into the static field on
        /// the first construction only; each later instance reuses the stored object.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionlibrarydetail_ascx() {
            // The app-relative path ties this instance to its markup file, so relative URLs and
            // theme lookups resolve against that file's folder.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/QuestionLibraryDetail.ascx";
            // This check and the assignment below run without a lock, so the resource is read on
            // first use and the flag is set afterward, never before.
            if ((global::ASP.modules_projects_controls_questionlibrarydetail_ascx.@__initialized == false)) {
                global::ASP.modules_projects_controls_questionlibrarydetail_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_questionlibrarydetail_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the docking manager, stores it in the inherited RDM field, and turns off its
        /// visual effects; BuildControlTree adds it to the tree ahead of the detail panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockingManager @__BuildControlRDM() {
            RadDockingManager @__ctrl;
            @__ctrl = new RadDockingManager();
            // The field is assigned before any property is set, so code-behind that reads RDM gets
            // this same instance once the tree is built.
            this.RDM = @__ctrl;
            // No SkinID is set first, so this applies the theme's default skin for the type, if
            // any; the properties set below then override whatever the skin set.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RDM";
            ((Telerik.RadDockUtils.RadSkinnableControl)(@__ctrl)).Skin = "Privetec";
            // Effects are switched off and their duration and update rate are both set to zero, so
            // docking moves take place at once on the client.
            @__ctrl.EffectsEnabled = false;
            @__ctrl.EffectsDuration = 0F;
            @__ctrl.EffectsUpdateRate = 0;
            return @__ctrl;
        }

        /// <summary>
        /// Creates the static "Visible :" caption at the start of the menu strip and stores it in
        /// LblTitleVisibility.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblTitleVisibility() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblTitleVisibility = @__ctrl;
            // SkinID must be set before ApplyStyleSheetSkin runs, otherwise the LblStandard skin
            // is not looked up for this label.
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitleVisibility";
            // Bold and the white fore color are set after the skin is applied, so they win over
            // any value the LblStandard skin supplies.
            @__ctrl.Font.Bold = false;
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Text = "Visible :";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the LblTitle label with empty text; as an Anthem label it can have its text set
        /// from code during a callback, while its look comes from LblStandard plus the white,
        /// non-bold override.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblTitle() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the title-visibility radio list and wires its change event; this builder adds no
        /// items, so the list is empty until its items are filled from code.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList @__BuildControlRbtTitleVisibility() {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            this.RbtTitleVisibility = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtTitleVisibility";
            @__ctrl.Font.Bold = false;
            @__ctrl.ForeColor = System.Drawing.Color.White;
            // With AutoCallBack on, a change of selection raises SelectedIndexChanged through an
            // Anthem callback rather than a full page postback.
            @__ctrl.AutoCallBack = true;
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            // Font name, 11px size, horizontal flow layout and white text are set after the skin
            // is applied, so they are not overridden by it.
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            // The handler belongs to the base class; if it is renamed or removed, this wiring no
            // longer compiles.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtTitleVisibility_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Creates the orientation radio list; like the title-visibility list it starts with no
        /// items and sends selection changes by callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList @__BuildControlRbtOrientation() {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            this.RbtOrientation = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtOrientation";
            @__ctrl.Font.Bold = false;
            @__ctrl.ForeColor = System.Drawing.Color.White;
            // Unlike the two other radio lists in the menu, this one is re-rendered after every
            // callback, so changes made to its items or selection on the server during a callback
            // reach the browser.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.AutoCallBack = true;
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            // Selection changes go to RbtOrientation_SelectedIndexChanged in the base class.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtOrientation_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// First item for RbtReturnToLigne: value and text are both "0", and it starts selected, so
        /// the list's SelectedIndex is 0 and SelectedValue is "0" on first render.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem @__BuildControl__control3() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "0";
            // Only this item is marked Selected; the "1" item is not, so the list never starts
            // with two selected items.
            @__ctrl.Selected = true;
            @__ctrl.Text = "0";
            return @__ctrl;
        }

        /// <summary>
        /// Second item for RbtReturnToLigne, value and text "1", not selected at first.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem @__BuildControl__control4() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "1";
            @__ctrl.Text = "1";
            return @__ctrl;
        }

        /// <summary>
        /// Fills an item collection in order: the "0" item goes in at index 0 and the "1" item at
        /// index 1, which is the order the radio buttons render in.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.ListItemCollection @__ctrl) {
            System.Web.UI.WebControls.ListItem @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control3();
            @__ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.ListItem @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control4();
            @__ctrl.Add(@__ctrl2);
        }
        
        /// <summary>
        /// Creates the RbtReturnToLigne radio list, styled like the other menu lists, with its two
        /// fixed items "0" and "1" and a callback on change.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList @__BuildControlRbtReturnToLigne() {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            this.RbtReturnToLigne = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtReturnToLigne";
            @__ctrl.Font.Bold = false;
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.AutoCallBack = true;
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            // Items are added before the event is wired; the event only fires later, when a
            // changed selection comes back from the client, so adding items here raises nothing.
            this.@__BuildControl__control2(@__ctrl.Items);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtReturnToLigne_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the 974px-wide, 20px-high menu strip (PnlMenu) and fills it, left to right, with
        /// the visibility caption, LblTitle and the three radio lists.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenu = @__ctrl;
            // The PnlMenu skin ID is set before the skin is applied; the height, alignment and
            // width set afterward override the skin's values.
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor.AddParsedSubObject in the same order as
            // the markup, so the literal whitespace and controls render in that order.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblTitleVisibility();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label @__ctrl2;
            @__ctrl2 = this.@__BuildControlLblTitle();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.RadioButtonList @__ctrl3;
            @__ctrl3 = this.@__BuildControlRbtTitleVisibility();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Two non-breaking spaces separate the title-visibility list from the orientation
            // list; the same spacing follows below between the orientation and return lists.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;&nbsp;\r\n        "));
            Anthem.RadioButtonList @__ctrl4;
            @__ctrl4 = this.@__BuildControlRbtOrientation();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        &nbsp;&nbsp;\r\n        "));
            Anthem.RadioButtonList @__ctrl5;
            @__ctrl5 = this.@__BuildControlRbtReturnToLigne();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Creates the underlined, white, 11px Verdana header label for the first docking zone,
        /// stored in LblRadDockingZone0 and empty until set from code.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblRadDockingZone0() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblRadDockingZone0 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblRadDockingZone0";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = false;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Underline = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the header strip of the first docking zone: a right-aligned 454px by 22px panel
        /// that opens a table and puts LblRadDockingZone0 in its left cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlRadDockingZone0() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlRadDockingZone0 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlRadDockingZone0";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            // The CSS class ExtendRadDockableObjectTitle must be defined in the page's style
            // sheets; without it the header has only the skin and the inline sizes.
            @__ctrl.CssClass = "ExtendRadDockableObjectTitle";
            // 454px matches the width of RadDockableObject0, so the header spans exactly the
            // dockable object below it.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(454, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table is 452px wide, 2px less than the 454px panel, and its first cell is 252px
            // wide, leaving 200px for any further cells.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" " +
                        "style=\"width: 452px\">\r\n                            <tr>\r\n                           " +
                        "     <td style=\"width: 252px; height: 18px\" align=\"left\">\r\n                  " +
                        "                  "));
            Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblRadDockingZone0();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The markup that follows the label is taken from the string resource loaded by the
            // constructor and set in FrameworkInitialize, so that pointer must be set before this
            // method runs.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(696, 272, true));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the nested question-library area user control with ID Area1; it is not stored in
        /// any field, so code reaches it by ID through the template container.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private modules_projects_controls_questionlibrary_area_ascx @__BuildControl__control6() {
            modules_projects_controls_questionlibrary_area_ascx @__ctrl;
            @__ctrl = new modules_projects_controls_questionlibrary_area_ascx();
            ((System.Web.UI.UserControl)(@__ctrl)).InitializeAsUserControl(this.Page);
            // The ID Area1 is set after initialization; code that looks it up with FindControl
            // must use exactly this ID.
            @__ctrl.ID = "Area1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Content template of RadDockableObject0: puts the Area1 user control, padded with
        /// whitespace literals, into whatever container the dockable object passes in. It runs each
        /// time the template is instantiated, not when the tree is first built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control5(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            modules_projects_controls_questionlibrary_area_ascx @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control6();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
        }
        
        /// <summary>
        /// Builds the disabled "Expand" command for the first dockable object; it stays disabled
        /// unless code enables it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockableObjectCommand @__BuildControl__control8() {
            RadDockableObjectCommand @__ctrl;
            @__ctrl = new RadDockableObjectCommand();
            @__ctrl.Enabled = false;
            @__ctrl.Name = "Expand";
            @__ctrl.ToolTip = "Expand";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the "Collapse" command for the first dockable object, left enabled.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockableObjectCommand @__BuildControl__control9() {
            RadDockableObjectCommand @__ctrl;
            @__ctrl = new RadDockableObjectCommand();
            @__ctrl.Name = "Collapse";
            @__ctrl.ToolTip = "Collapse";
            return @__ctrl;
        }

        /// <summary>
        /// Adds the commands to RadDockableObject0's command list, Expand first and Collapse
        /// second, which sets their order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control7(RadDockableObjectCommandList @__ctrl) {
            RadDockableObjectCommand @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control8();
            @__ctrl.Add(@__ctrl1);
            RadDockableObjectCommand @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control9();
            @__ctrl.Add(@__ctrl2);
        }
        
        /// <summary>
        /// Builds the first dockable object (RadDockableObject0), 454px by 185px, whose content
        /// comes from the template method that hosts Area1, and sets its docking flags, client
        /// handlers and commands.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockableObject @__BuildControlRadDockableObject0() {
            RadDockableObject @__ctrl;
            @__ctrl = new RadDockableObject();
            // Stored in the inherited RadDockableObject0 field before configuration, so the
            // code-behind can reach the same instance.
            this.RadDockableObject0 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The template is wrapped in a CompiledTemplateBuilder; the template method runs only
            // when the dockable object instantiates its content, so Area1 does not exist before
            // that point.
            @__ctrl.ContentTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control5));
            @__ctrl.ID = "RadDockableObject0";
            // The caption text is set here as the title Telerik shows on the dockable object.
            @__ctrl.Text = "Viwer";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(185, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(454, System.Web.UI.WebControls.UnitType.Pixel);
            // The docking mode is set to the flag value zero, and the allowed zone types below use
            // the same flag value that both docking zones set as their Type.
            @__ctrl.DockingMode = ((Telerik.WebControls.RadDockingModeFlags)(0));
            // These strings are written to the client as script: after a drag ends and after a
            // drop, GetObjectInfo or SetObjectPos is called with the object's client id, so those
            // script functions must exist on the page.
            @__ctrl.OnClientDragEnd = "GetObjectInfo(this.id)";
            @__ctrl.OnClientDrop = "SetObjectPos(this.id)";
            // This flag value is the same one RadDockingZone0 and RadDockingZone1 use as their
            // Type; changing one without the others changes which zones accept this object.
            @__ctrl.AllowedDockingZoneTypes = ((Telerik.WebControls.RadDockingZoneTypeFlags)(2));
            // The Expand and Collapse commands are added straight into the object's Commands
            // collection.
            this.@__BuildControl__control7(@__ctrl.Commands);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the first docking zone (RadDockingZone0), holding its header panel followed by
        /// RadDockableObject0, and stores it in the inherited field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockingZone @__BuildControlRadDockingZone0() {
            RadDockingZone @__ctrl;
            @__ctrl = new RadDockingZone();
            this.RadDockingZone0 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RadDockingZone0";
            // The zone type uses the same flag value as the AllowedDockingZoneTypes of both
            // dockable objects.
            @__ctrl.Type = ((Telerik.WebControls.RadDockingZoneTypeFlags)(2));
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            // The header panel is added before the dockable object, so the header renders above it
            // inside the zone.
            Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlRadDockingZone0();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            RadDockableObject @__ctrl2;
            @__ctrl2 = this.@__BuildControlRadDockableObject0();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the header label of the second docking zone, stored in LblRadDockingZone1 and
        /// styled exactly like LblRadDockingZone0.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblRadDockingZone1() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblRadDockingZone1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblRadDockingZone1";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = false;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Underline = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// First item for RbtnViewDetail, value and text "0", selected at start, so SelectedValue
        /// is "0" on first render.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem @__BuildControl__control11() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Selected = true;
            @__ctrl.Value = "0";
            @__ctrl.Text = "0";
            return @__ctrl;
        }

        /// <summary>
        /// Second item for RbtnViewDetail, value and text "1", not selected at start.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem @__BuildControl__control12() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "1";
            @__ctrl.Text = "1";
            return @__ctrl;
        }

        /// <summary>
        /// Adds the "0" and "1" items to RbtnViewDetail's collection in that order, "0" at index 0.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control10(System.Web.UI.WebControls.ListItemCollection @__ctrl) {
            System.Web.UI.WebControls.ListItem @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control11();
            @__ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.ListItem @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control12();
            @__ctrl.Add(@__ctrl2);
        }
        
        /// <summary>
        /// Creates the view-detail radio list with items "0" and "1"; changing the selection makes
        /// an Anthem callback that raises RbtnViewDetail_SelectedIndexChanged in the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList @__BuildControlRbtnViewDetail() {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            this.RbtnViewDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtnViewDetail";
            // The 11px Verdana font, white text and horizontal flow layout override the default
            // skin applied just above.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.AutoCallBack = true;
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            this.@__BuildControl__control10(@__ctrl.Items);
            // The handler is wired after the items are added, so building the items raises no
            // event.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtnViewDetail_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the header strip of the second docking zone: a 500px by 22px panel holding a
        /// table whose left cell has LblRadDockingZone1 and whose right cell has RbtnViewDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlRadDockingZone1() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlRadDockingZone1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlRadDockingZone1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.CssClass = "ExtendRadDockableObjectTitle";
            // 500px matches RadDockableObject1's width, as 454px does for the first zone.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(500, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table is 498px wide, and its two cells are 200px and 300px wide, together 500px,
            // the panel's width.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" " +
                        "style=\"width: 498px\">\r\n                            <tr>\r\n                           " +
                        "     <td style=\"width: 200px; height: 18px\" align=\"left\">\r\n                  " +
                        "                  "));
            Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblRadDockingZone1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // Closes the label cell and opens the 300px right cell, vertically centered, that
            // holds the view-detail radio list.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                </td>\r\n                                <td sty" +
                        "le=\"width: 300px; height: 18px\" valign=\"middle\">\r\n                     " +
                        "               "));
            Anthem.RadioButtonList @__ctrl2;
            @__ctrl2 = this.@__BuildControlRbtnViewDetail();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Closes the right cell, the row and the table; unlike the first header, this one
            // writes all its markup inline rather than from the string resource.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                </td>\r\n                            </tr>" +
                        "\r\n                        </table>\r\n                    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblProjectLabel, the first of twelve title/data label pairs in the question
        /// detail panel; title labels use the LblDetailTitle skin and start with empty text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control15() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProjectLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataProjectLabel; data labels use the LblDetailData skin, are re-rendered
        /// after callbacks and get their text from code.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control16() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataProjectLabel";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblQuestionCode, paired with LblDataQuestionCode below.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control17() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblQuestionCode";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataQuestionCode; like every label in this panel it has no field, so code
        /// finds it by ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control18() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataQuestionCode";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblQuestionLabel, paired with LblDataQuestionLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control19() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblQuestionLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataQuestionLabel, re-rendered after each callback so text set during a
        /// callback reaches the browser.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control20() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataQuestionLabel";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblResponseTypeLabel, paired with LblDataResponseTypeLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control21() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblResponseTypeLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataResponseTypeLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control22() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataResponseTypeLabel";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblRequiredResponseLabel, paired with LblDataRequiredResponseLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control23() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblRequiredResponseLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataRequiredResponseLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control24() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataRequiredResponseLabel";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblQuestionDisposition, paired with LblDataQuestionDisposition.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control25() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblQuestionDisposition";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataQuestionDisposition.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control26() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataQuestionDisposition";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblQuestionNatureLabel, paired with LblDataQuestionNatureLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control27() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblQuestionNatureLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataQuestionNatureLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control28() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataQuestionNatureLabel";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblQuestionRequest, paired with LblDataQuestionRequest.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control29() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblQuestionRequest";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataQuestionRequest.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control30() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataQuestionRequest";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblCreatedBy, paired with LblDataCreatedBy.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control31() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedBy";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataCreatedBy.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control32() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCreatedBy";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblCreatedDate, paired with LblDataCreatedDate.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control33() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataCreatedDate.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control34() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCreatedDate";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblModifiedBy, paired with LblDataModifiedBy.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control35() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedBy";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataModifiedBy.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control36() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataModifiedBy";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label LblModifiedDate, paired with LblDataModifiedDate, the last pair in the
        /// panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control37() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data label LblDataModifiedDate, the last label before the panel's closing line break.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control38() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataModifiedDate";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the question detail panel, ID PnlQuestionDeatil: twelve rows, each a title label,
        /// a data label and a line break, from project label through modified date.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControl__control14() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            // The panel is built inside a template, so its TemplateControl is set to this user
            // control; relative paths and resources then resolve against this control rather than
            // the dockable object.
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlQuestionDeatil";
            // The whole panel is re-rendered after every callback, which carries along all the
            // data labels inside it.
            @__ctrl.AutoUpdateAfterCallBack = true;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control15();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control16();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Each data label is followed by a line break, so every title/data pair renders on its
            // own line; the same pattern repeats for all twelve pairs.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl3;
            @__ctrl3 = this.@__BuildControl__control17();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl4;
            @__ctrl4 = this.@__BuildControl__control18();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl5;
            @__ctrl5 = this.@__BuildControl__control19();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl6;
            @__ctrl6 = this.@__BuildControl__control20();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl7;
            @__ctrl7 = this.@__BuildControl__control21();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl8;
            @__ctrl8 = this.@__BuildControl__control22();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl9;
            @__ctrl9 = this.@__BuildControl__control23();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl10;
            @__ctrl10 = this.@__BuildControl__control24();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl11;
            @__ctrl11 = this.@__BuildControl__control25();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl12;
            @__ctrl12 = this.@__BuildControl__control26();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl13;
            @__ctrl13 = this.@__BuildControl__control27();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl14;
            @__ctrl14 = this.@__BuildControl__control28();
            @__parser.AddParsedSubObject(@__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl15;
            @__ctrl15 = this.@__BuildControl__control29();
            @__parser.AddParsedSubObject(@__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl16;
            @__ctrl16 = this.@__BuildControl__control30();
            @__parser.AddParsedSubObject(@__ctrl16);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl17;
            @__ctrl17 = this.@__BuildControl__control31();
            @__parser.AddParsedSubObject(@__ctrl17);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl18;
            @__ctrl18 = this.@__BuildControl__control32();
            @__parser.AddParsedSubObject(@__ctrl18);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl19;
            @__ctrl19 = this.@__BuildControl__control33();
            @__parser.AddParsedSubObject(@__ctrl19);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl20;
            @__ctrl20 = this.@__BuildControl__control34();
            @__parser.AddParsedSubObject(@__ctrl20);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl21;
            @__ctrl21 = this.@__BuildControl__control35();
            @__parser.AddParsedSubObject(@__ctrl21);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl22;
            @__ctrl22 = this.@__BuildControl__control36();
            @__parser.AddParsedSubObject(@__ctrl22);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            Anthem.Label @__ctrl23;
            @__ctrl23 = this.@__BuildControl__control37();
            @__parser.AddParsedSubObject(@__ctrl23);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl24;
            @__ctrl24 = this.@__BuildControl__control38();
            @__parser.AddParsedSubObject(@__ctrl24);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates LstDep as an Anthem label with the LstStandard skin and empty text, re-rendered
        /// after callbacks; it has no field and is found by ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control40() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            // The skin ID LstStandard is applied to a label here, so the skin file must define a
            // Label skin with that ID for it to take effect.
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstDep";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the PnlDep panel, 490px by 175px, with automatic scroll bars, holding the LstDep
        /// label; it starts hidden.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControl__control39() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            // Like the detail panel it lives inside a template, so its TemplateControl is set to
            // this user control.
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDep";
            // Hidden on first render; since it is re-rendered after callbacks, setting Visible to
            // true from code during a callback shows it without a full postback.
            @__ctrl.Visible = false;
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.AutoUpdateAfterCallBack = true;
            // At 175px tall and 490px wide it fits inside the 185px by 500px dockable object that
            // holds it, with 10px to spare on each axis.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(175, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(490, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control40();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Content template of RadDockableObject1: adds the question detail panel, then the hidden
        /// PnlDep panel, to the container passed in, each time the template is instantiated.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control13(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control14();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            Anthem.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control39();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
        }
        
        /// <summary>
        /// Builds the disabled "Expand" command for the second dockable object, matching the first
        /// object's command.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockableObjectCommand @__BuildControl__control42() {
            RadDockableObjectCommand @__ctrl;
            @__ctrl = new RadDockableObjectCommand();
            @__ctrl.Enabled = false;
            @__ctrl.Name = "Expand";
            @__ctrl.ToolTip = "Expand";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the enabled "Collapse" command for the second dockable object.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockableObjectCommand @__BuildControl__control43() {
            RadDockableObjectCommand @__ctrl;
            @__ctrl = new RadDockableObjectCommand();
            @__ctrl.Name = "Collapse";
            @__ctrl.ToolTip = "Collapse";
            return @__ctrl;
        }

        /// <summary>
        /// Adds Expand then Collapse to RadDockableObject1's command list.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control41(RadDockableObjectCommandList @__ctrl) {
            RadDockableObjectCommand @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control42();
            @__ctrl.Add(@__ctrl1);
            RadDockableObjectCommand @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control43();
            @__ctrl.Add(@__ctrl2);
        }
        
        /// <summary>
        /// Builds the second dockable object (RadDockableObject1), 500px by 185px, whose content
        /// template holds the detail and PnlDep panels; its docking flags and client handlers are
        /// the same as the first object's.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockableObject @__BuildControlRadDockableObject1() {
            RadDockableObject @__ctrl;
            @__ctrl = new RadDockableObject();
            this.RadDockableObject1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // As with the first object, the detail labels and PnlDep exist only after this
            // template has been instantiated.
            @__ctrl.ContentTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control13));
            @__ctrl.ID = "RadDockableObject1";
            @__ctrl.Text = "Viwer";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(185, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(500, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.DockingMode = ((Telerik.WebControls.RadDockingModeFlags)(0));
            // Uses the same GetObjectInfo and SetObjectPos client handlers as RadDockableObject0,
            // so both objects report drags and drops the same way.
            @__ctrl.OnClientDragEnd = "GetObjectInfo(this.id)";
            @__ctrl.OnClientDrop = "SetObjectPos(this.id)";
            @__ctrl.AllowedDockingZoneTypes = ((Telerik.WebControls.RadDockingZoneTypeFlags)(2));
            // The Expand and Collapse commands go straight into this object's Commands collection.
            this.@__BuildControl__control41(@__ctrl.Commands);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the second docking zone (RadDockingZone1): its header panel followed by
        /// RadDockableObject1, with the same zone type flag as the first zone.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RadDockingZone @__BuildControlRadDockingZone1() {
            RadDockingZone @__ctrl;
            @__ctrl = new RadDockingZone();
            this.RadDockingZone1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RadDockingZone1";
            @__ctrl.Type = ((Telerik.WebControls.RadDockingZoneTypeFlags)(2));
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            // Header first, then the dockable object, the same order as in the first zone.
            Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlRadDockingZone1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            RadDockableObject @__ctrl2;
            @__ctrl2 = this.@__BuildControlRadDockableObject1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the outer PnlParamDetail panel: the menu strip on top, then a one-row table whose
        /// two top-aligned cells hold the two docking zones side by side.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlParamDetail() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlParamDetail = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlParamDetail";
            // The panel is 225px tall and 974px wide; the zones are 454px and 500px wide, 954px
            // together, which leaves 20px of the width for table spacing.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(225, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The table row follows the 20px menu; each of its cells is styled 210px tall, tall
            // enough for a 22px header plus a 185px dockable object, 207px.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table>\r\n        <tr>\r\n            <td valign=\"top\" style=\"hei" +
                        "ght: 210px\">\r\n                "));
            RadDockingZone @__ctrl2;
            @__ctrl2 = this.@__BuildControlRadDockingZone0();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Closes the first cell and opens the second, also top-aligned and 210px tall, for
            // RadDockingZone1.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td valign=\"top\" style=\"height" +
                        ": 210px\">\r\n                "));
            RadDockingZone @__ctrl3;
            @__ctrl3 = this.@__BuildControlRadDockingZone1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the root of this control's tree: the docking manager first, then the
        /// PnlParamDetail panel, each followed by a line-break literal.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_questionlibrarydetail_ascx @__ctrl) {
            RadDockingManager @__ctrl1;
            @__ctrl1 = this.@__BuildControlRDM();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The docking manager is added before the panel that holds the docking zones, so it
            // comes ahead of them in the control tree.
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnlParamDetail();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Runs when the framework initializes this control: base setup first, then the string
        /// resource pointer, then the whole control tree.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs before any child control is created, so this control is
            // set up before children are added to it.
            base.FrameworkInitialize();
            // The resource pointer must be set before the tree is built, because the first zone's
            // header panel creates a literal from this resource during tree building.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_questionlibrarydetail_ascx.@__stringResource, 0);
            // Builds every child control and fills the inherited fields; event handlers are wired
            // as part of this, so it has to finish before any postback or callback event can be
            // raised.
            this.@__BuildControlTree(this);
        }
    }
}
