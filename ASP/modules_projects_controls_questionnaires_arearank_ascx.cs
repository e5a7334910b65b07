/*
 * Builds the fixed control tree of the area-ranking user control and hands each control to a
 * same-named field on its base class, where the event handlers wired here live. The tree contains
 * a docking manager, a menu panel with save and cancel buttons, the ImgBtnHaut and ImgBtnBas
 * buttons, two single-select list boxes, a docking zone and a detail panel. The docking zone holds
 * a header strip and a dockable object, and that object's template hosts a nested area control.
 * Part of the markup comes from a string resource that is loaded once for the class and attached
 * before the tree is built.
 */
namespace ASP {
    using System;
    using Telerik.WebControls;
    using System.Web;
    using System.Web.UI;
    using System.Drawing;
    using System.Data.SqlTypes;
    using System.Xml.XPath;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Xml.Serialization;
    using System.Web.DynamicData;
    using System.Web.Caching;
    using Anthem;
    using Microsoft.VisualBasic;
    
    /// <summary>
    /// Supplies the markup side of the control: each private builder creates one control, sets its
    /// properties and returns it to a parent builder, and FrameworkInitialize starts the chain. The
    /// base class provides the fields being assigned and the Click and SelectedIndexChanged
    /// handlers.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionnaires_arearank_ascx : Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_AreaRank {
        
        /// <summary>
        /// Static, so it is shared by every instance of the control; it tells the constructor
        /// whether the string resource has already been read.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Holds the string resource read by the first constructed instance; FrameworkInitialize
        /// passes it to SetStringResourcePointer so resource-based literals can take their text
        /// from it.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// Sets the control's application-relative path, then loads the string resource into the
        /// static field only on the first construction; later instances reuse the stored object.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionnaires_arearank_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Questionnaires/AreaRank.ascx";
            // Guards the read so it happens once per class rather than once per request; the flag
            // is set only after the resource has been stored.
            if ((modules_projects_controls_questionnaires_arearank_ascx.__initialized == false)) {
                modules_projects_controls_questionnaires_arearank_ascx.__stringResource = this.ReadStringResource();
                modules_projects_controls_questionnaires_arearank_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the docking manager that coordinates the dockable objects, configured so docking
        /// happens without animation.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Telerik.WebControls.RadDockingManager __BuildControlRDM() {
            global::Telerik.WebControls.RadDockingManager @__ctrl;
            @__ctrl = new global::Telerik.WebControls.RadDockingManager();
            // The base field is assigned before any property is set, so code in the base class
            // sees the same instance that ends up in the tree.
            base.RDM = @__ctrl;
            // The stylesheet skin is applied before the explicit settings below, so values such as
            // ID, Skin and the effect settings take precedence over anything the skin supplies.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RDM";
            // Content is hidden while dragging, effects are off and the effect duration is 0, so a
            // drop just snaps into place; the update rate of 100 has little visible effect once
            // effects are disabled.
            @__ctrl.ShowContentWhileDragging = false;
            @__ctrl.EffectsEnabled = false;
            @__ctrl.Skin = "Privetec";
            @__ctrl.EffectsDuration = ((float)(0));
            @__ctrl.EffectsUpdateRate = 100;
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the save button that sits in the menu panel and routes its clicks to
        /// ImgBtnSave_Click on the base class.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton __BuildControlImgBtnSave() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            base.ImgBtnSave = @__ctrl;
            // SkinID must be set before ApplyStyleSheetSkin; otherwise the default skin for the
            // type would be applied instead of the named one.
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            // Wiring the handler while the control is built means the click event is available
            // when postback events are raised later in the page life cycle.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the cancel button; it is built the same way as the save button, with its own
        /// skin and the ImgBtnCancel_Click handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton __BuildControlImgBtnCancel() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            base.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the 482 by 20 pixel menu bar and fills it, through IParserAccessor, with the
        /// save button and then the cancel button, separated by whitespace literals.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            base.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(482, System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject appends children in call order, so the order of these calls
            // decides the order in which the buttons render.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            global::Anthem.ImageButton __ctrl1;
            __ctrl1 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            global::Anthem.ImageButton __ctrl2;
            __ctrl2 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the ImgBtnHaut button; its clicks go to ImgBtnHaut_Click on the base class. In
        /// the tree it is stacked above ImgBtnBas.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton __BuildControlImgBtnHaut() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            base.ImgBtnHaut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnHaut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnHaut";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnHaut_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the ImgBtnBas button, wired to ImgBtnBas_Click; it renders below ImgBtnHaut
        /// after a line break.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton __BuildControlImgBtnBas() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            base.ImgBtnBas = @__ctrl;
            @__ctrl.SkinID = "ImgBtnBas";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnBas";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnBas_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the left list box (250 by 60 pixels, 10 pixel font), whose selection changes are
        /// handled by lstLeftArea_SelectedIndexChanged.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox __BuildControllstLeftArea() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            base.lstLeftArea = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "lstLeftArea";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            // With single selection the handler deals with at most one selected item at a time.
            @__ctrl.SelectionMode = global::System.Web.UI.WebControls.ListSelectionMode.Single;
            // AutoCallBack makes the Anthem list box send a callback to the server as soon as the
            // selection changes, so the handler runs without a separate submit button.
            @__ctrl.AutoCallBack = true;
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.lstLeftArea_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the right list box with the same size, skin and callback behaviour as the left
        /// one; only its ID and handler differ.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox __BuildControllstRightArea() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            base.lstRightArea = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "lstRightArea";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.SelectionMode = global::System.Web.UI.WebControls.ListSelectionMode.Single;
            @__ctrl.AutoCallBack = true;
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.lstRightArea_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the bold, underlined white label that forms the title cell of the docking-zone
        /// header; it starts with empty text.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblArea1() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            base.LblArea1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblArea1";
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Underline = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the ImgBtnMAZ1 button in the header strip. It starts hidden, carries
        /// CommandArgument "1", and no Click handler is attached to it here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton __BuildControlImgBtnMAZ1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            base.ImgBtnMAZ1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnMAZ";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Visible = false;
            @__ctrl.ID = "ImgBtnMAZ1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.CommandArgument = "1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the ImgBtnCut1 button. Its skin is ImgBtnCopy, it starts hidden, it carries
        /// CommandArgument "1", and no handler is attached here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton __BuildControlImgBtnCut1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            base.ImgBtnCut1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnCopy";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Visible = false;
            @__ctrl.ID = "ImgBtnCut1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.CommandArgument = "1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the ImgBtnPaste1 button; like the other header buttons it starts hidden, has
        /// CommandArgument "1" and gets no handler here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton __BuildControlImgBtnPaste1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            base.ImgBtnPaste1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPaste";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Visible = false;
            @__ctrl.ID = "ImgBtnPaste1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.CommandArgument = "1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates a hidden 16 pixel edit image for the header strip; as a plain image it raises no
        /// server events.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Image __BuildControlImgEdit1() {
            global::Anthem.Image @__ctrl;
            @__ctrl = new global::Anthem.Image();
            base.ImgEdit1 = @__ctrl;
            @__ctrl.SkinID = "ImgEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgEdit1";
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the collapse/expand image, which is the only header icon left visible by
        /// default.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Image __BuildControlImgCollapseExpand1() {
            global::Anthem.Image @__ctrl;
            @__ctrl = new global::Anthem.Image();
            base.ImgCollapseExpand1 = @__ctrl;
            @__ctrl.SkinID = "ImgCollapseExpand";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgCollapseExpand1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 482 pixel header strip above the dockable object: a one-row table whose 382
        /// pixel title cell and 100 pixel icon cell add up to the panel's 482 pixel width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel __BuildControlPnlRadDockingZone1() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            base.PnlRadDockingZone1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlRadDockingZone1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.CssClass = "ExtendRadDockableObjectTitle";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(482, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and the left-aligned title cell; the cell is 18 pixels high inside
            // the 16 pixel panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 482px\">\r\n<tr>\r\n" +
                        "<td style=\"width: 382px; height: 18px\" align=\"left\">\r\n"));
            global::Anthem.Label __ctrl1;
            __ctrl1 = this.__BuildControlLblArea1();
            @__parser.AddParsedSubObject(__ctrl1);
            // Closes the title cell and opens the right-aligned icon cell, which then receives the
            // three buttons and two images in order.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</td>\r\n<td style=\"width: 100px; height: 18px\" valign=\"middle\" align=\"right" +
                        "\">\r\n"));
            global::Anthem.ImageButton __ctrl2;
            __ctrl2 = this.__BuildControlImgBtnMAZ1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.ImageButton __ctrl3;
            __ctrl3 = this.__BuildControlImgBtnCut1();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.ImageButton __ctrl4;
            __ctrl4 = this.__BuildControlImgBtnPaste1();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Image __ctrl5;
            __ctrl5 = this.__BuildControlImgEdit1();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Image __ctrl6;
            __ctrl6 = this.__BuildControlImgCollapseExpand1();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</td>\r\n</tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the nested area user control with the ID Area1. InitializeAsUserControl ties it
        /// to the current page before it is added; no base-class field receives it here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private modules_projects_controls_questionnaires_area_ascx __BuildControl__control3() {
            modules_projects_controls_questionnaires_area_ascx @__ctrl;
            @__ctrl = new modules_projects_controls_questionnaires_area_ascx();
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Area1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Serves as the template build method: it is not called while the main tree is built, but
        /// each time the dockable object instantiates its ContentTemplate into the container it
        /// passes in.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     "));
            modules_projects_controls_questionnaires_area_ascx __ctrl1;
            __ctrl1 = this.__BuildControl__control3();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("    \r\n    "));
        }
        
        /// <summary>
        /// Creates the 482 by 120 pixel dockable object whose content is the Area1 control,
        /// produced through its template.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Telerik.WebControls.RadDockableObject __BuildControlRadDockableObject1() {
            global::Telerik.WebControls.RadDockableObject @__ctrl;
            @__ctrl = new global::Telerik.WebControls.RadDockableObject();
            base.RadDockableObject1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // CompiledTemplateBuilder wraps __BuildControl__control2, so the nested area control
            // is created inside the template container rather than directly under this control.
            @__ctrl.ContentTemplate = new global::System.Web.UI.CompiledTemplateBuilder(new global::System.Web.UI.BuildTemplateMethod(this.__BuildControl__control2));
            @__ctrl.ID = "RadDockableObject1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(482, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.DockingMode = ((global::Telerik.WebControls.RadDockingModeFlags)(0));
            // These are browser-side script strings, run after a drag ends and on drop, and they
            // pass the object's client id to GetObjectInfo and SetObjectPos; those functions have
            // to exist in the page script.
            @__ctrl.OnClientDragEnd = "GetObjectInfo(this.id)";
            @__ctrl.OnClientDrop = "SetObjectPos(this.id)";
            // The allowed zone-type flag has the same value as the Type given to RadDockingZone1,
            // so this object is permitted to dock into that zone.
            @__ctrl.AllowedDockingZoneTypes = ((global::Telerik.WebControls.RadDockingZoneTypeFlags)(1));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the 482 pixel docking zone and adds the header strip first and the dockable
        /// object second, so the header renders above the docked content.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Telerik.WebControls.RadDockingZone __BuildControlRadDockingZone1() {
            global::Telerik.WebControls.RadDockingZone @__ctrl;
            @__ctrl = new global::Telerik.WebControls.RadDockingZone();
            base.RadDockingZone1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RadDockingZone1";
            @__ctrl.Type = ((global::Telerik.WebControls.RadDockingZoneTypeFlags)(1));
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(482, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel __ctrl1;
            __ctrl1 = this.__BuildControlPnlRadDockingZone1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Telerik.WebControls.RadDockableObject __ctrl2;
            __ctrl2 = this.__BuildControlRadDockableObject1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the 483 by 20 pixel detail panel; it reuses the PnlMenu skin and contains only a
        /// line break.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            base.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(483, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the top-level children in render order: docking manager, menu panel, resource
        /// markup, the two stacked buttons, the two list boxes, the docking zone and the detail
        /// panel. The docking manager is added first, ahead of the zone and object it manages.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_controls_questionnaires_arearank_ascx __ctrl) {
            global::Telerik.WebControls.RadDockingManager __ctrl1;
            __ctrl1 = this.__BuildControlRDM();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::System.Web.UI.WebControls.Panel __ctrl2;
            __ctrl2 = this.__BuildControlPnlMenu();
            @__parser.AddParsedSubObject(__ctrl2);
            // Takes 311 characters starting at offset 0 of the string resource attached in
            // FrameworkInitialize. The literals that follow close a td, tr, table and div, so this
            // block has to open them and the two buttons land inside its cell.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 311, true));
            global::Anthem.ImageButton __ctrl3;
            __ctrl3 = this.__BuildControlImgBtnHaut();
            @__parser.AddParsedSubObject(__ctrl3);
            // The line break stacks ImgBtnBas under ImgBtnHaut in the same table cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n         "));
            global::Anthem.ImageButton __ctrl4;
            __ctrl4 = this.__BuildControlImgBtnBas();
            @__parser.AddParsedSubObject(__ctrl4);
            // Ends the button cell and opens a 350 pixel cell, in which the two list boxes sit
            // side by side.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td valign=\"middle\" align=\"left\" style=\"width:350px" +
                        "\">\r\n        "));
            global::Anthem.ListBox __ctrl5;
            __ctrl5 = this.__BuildControllstLeftArea();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            global::Anthem.ListBox __ctrl6;
            __ctrl6 = this.__BuildControllstRightArea();
            @__parser.AddParsedSubObject(__ctrl6);
            // Closes the table and div that were opened in the resource block, before the docking
            // zone is appended.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       </td>\r\n    </tr>\r\n</table>\r\n</div>\r\n"));
            global::Telerik.WebControls.RadDockingZone __ctrl7;
            __ctrl7 = this.__BuildControlRadDockingZone1();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::System.Web.UI.WebControls.Panel __ctrl8;
            __ctrl8 = this.__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(__ctrl8);
        }
        
        /// <summary>
        /// Calls the base initialization first, then attaches the shared string resource, then
        /// builds the tree. The resource has to be attached before __BuildControlTree runs, because
        /// CreateResourceBasedLiteralControl reads its text from it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(modules_projects_controls_questionnaires_arearank_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
