/*
 * Builds the control tree of a call-center header control: a right-aligned menu panel above a
 * second panel that lays out labels, four drop-down lists and an image in a two-row table.
 * FrameworkInitialize is the entry point; it registers the string resource that the constructor
 * reads once per class, then calls __BuildControlTree. That method asks each panel builder for its
 * panel, and each panel builder calls the builders of its child controls in the order they render.
 * Each builder creates its control, stores it in the matching member, applies the skin, sets
 * properties and wires any event handler before returning it.
 */
namespace ASP {
    using System;
    
    
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_callcenterheader_ascx : Modules.Projects.Controls.Modules_Projects_Controls_CallCenterHeader {
        
        /// <summary>
        /// Shared by all instances of this class. It stays false until the first constructor has
        /// read the string resource, so later instances reuse the stored value instead of reading
        /// it again.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// The string resource read on first construction. FrameworkInitialize passes it to
        /// SetStringResourcePointer for every instance, so all instances point at the same object.
        /// </summary>
        private static global::System.Object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_callcenterheader_ascx() {
            // The markup path, relative to the application root, that this control's tree is built
            // from.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/CallCenterHeader.ascx";
            // Only the first instance takes this branch. Every later instance finds the flag
            // already set and leaves __stringResource as it is.
            if ((global::ASP.modules_projects_controls_callcenterheader_ascx.__initialized == false)) {
                global::ASP.modules_projects_controls_callcenterheader_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_callcenterheader_ascx.__initialized = true;
            }
        }

        /// <summary>
        /// Creates the header menu and returns it to the header panel builder, which places it
        /// between the table literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::skmMenu.Menu __BuildControlMnuCallCenterHeader() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            // The member is assigned before any property is set, so code that reads
            // MnuCallCenterHeader reaches this same instance that the tree holds.
            this.MnuCallCenterHeader = @__ctrl;
            // No SkinID is set on the menu, so the page's style sheet theme can only apply a
            // default skin for this control type. The ID is set after that.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuCallCenterHeader";
            // A menu item click is raised to MnuCallCenterHeader_MenuItemClick on this control.
            @__ctrl.MenuItemClick += new global::skmMenu.MenuItemClickedEventHandler(this.MnuCallCenterHeader_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 974-pixel wide, 20-pixel high header strip, with the menu placed in a table
        /// inside it and aligned to the right.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel __BuildControlPnlCallCenterHeader() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlCallCenterHeader = @__ctrl;
            // SkinID must be set before ApplyStyleSheetSkin, because the skin is looked up by this
            // ID. The height, alignment and width set after the call override any values the skin
            // gives.
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlCallCenterHeader";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
            // Children added through this accessor are kept in the order they are added, and they
            // render in that order.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // This literal opens the table, row and cell around the menu (the 341 characters at
            // offset 335 of the shared resource text, which the site's blank resource does not
            // hold). The markup it opens is closed by the literal added after the menu, which ends
            // the cell, row and table. Editing one side without the other leaves the table
            // unbalanced.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table>\r\n        <tr>\r\n            <td>\r\n"));
            global::skmMenu.Menu __ctrl1;
            // The menu is added between the opening and closing literals, so it renders inside the
            // single table cell.
            __ctrl1 = this.__BuildControlMnuCallCenterHeader();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("   \r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the caption shown before the project list. Its 80-pixel width lines the caption
        /// up with the other captions in the same column position.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblProject() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblProject = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProject";
            // A fixed caption. Unlike the product and status labels, it does not start empty.
            @__ctrl.Text = "Projet";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the project list in the first cell of the first row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpProject() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpProject = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpProject";
            // The 9-pixel font size is set after the skin is applied, so it overrides any size
            // from the DrpStandard skin.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
            // With AutoCallBack on, a change of selection sends an Anthem callback to the server,
            // and there the handler wired below runs.
            @__ctrl.AutoCallBack = true;
            // The 80-pixel caption plus this 195-pixel list come to 275 pixels, which fits the
            // 280-pixel cell around them.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(195D, System.Web.UI.WebControls.UnitType.Pixel);
            // A selection change is raised to DrpProject_SelectedIndexChanged.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpProject_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblDestination() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDestination = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDestination";
            @__ctrl.Text = "Destination";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the destination list in the second cell of the first row. It is 190 pixels wide,
        /// so with its 80-pixel caption it takes 270 of the cell's 280 pixels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpDestination() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpDestination = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpDestination";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            // A selection change is raised to DrpDestination_SelectedIndexChanged.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpDestination_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// The product caption starts with empty text and has no fixed width, so the 80-pixel cell
        /// around it sets its space.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblProduct() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblProduct = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProduct";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// The product value label also starts empty. It uses the LblStandard skin rather than the
        /// caption skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblDataProduct() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataProduct = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataProduct";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the image in the last column. That cell spans both table rows.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Image __BuildControlImgProject() {
            global::Anthem.Image @__ctrl;
            @__ctrl = new global::Anthem.Image();
            this.ImgProject = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgProject";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
            // The image URL is relative, so the browser resolves it three folders up from the URL
            // of the page that hosts this control.
            @__ctrl.ImageUrl = "../../../Images/Logo/logo_lantus.bmp";
            // Fixed at 130 by 40 pixels, so the image is scaled to that size whatever its own
            // dimensions are.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(40D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the caption in the first cell of the second row, placed before the source list.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblSource() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblSource = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSource";
            @__ctrl.Text = "Exécutant";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the source list. Its width matches the project list above it, 80 plus 195 pixels
        /// in a 280-pixel cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpSource() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpSource = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpSource";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(195D, System.Web.UI.WebControls.UnitType.Pixel);
            // A selection change is raised to DrpSource_SelectedIndexChanged.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpSource_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the caption in the second cell of the second row, placed before the patient list.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblPatient() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblPatient = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPatient";
            @__ctrl.Text = "Patient";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the patient list. Its width matches the destination list above it, 80 plus 190
        /// pixels in a 280-pixel cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpPatient() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpPatient = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpPatient";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            // A selection change is raised to DrpPatient_SelectedIndexChanged.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpPatient_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// The status caption starts empty and sits below the product caption, in the 80-pixel
        /// column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblStatusLabel() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblStatusLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStatusLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// The status value label starts empty and sits below the product value, in the two-column
        /// cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label __BuildControlLblDataStatusLabel() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataStatusLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataStatusLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the detail panel. It lays out 13 child controls in a two-row table, and the
        /// literals between them hold the table markup. A child's position in the table comes only
        /// from the order of the calls below. Moving a call without moving the literals around it
        /// puts the control in a different cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel __BuildControlPnlActionPlan() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlActionPlan = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlActionPlan";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table is 974 pixels wide, the same as the panel and the header strip, so the two
            // panels line up.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 974px\">\r\n    <tr>\r\n        <td style=\"width:280px; height: 20px\">\r\n            "));
            global::Anthem.Label __ctrl1;
            __ctrl1 = this.__BuildControlLblProject();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.DropDownList __ctrl2;
            __ctrl2 = this.__BuildControlDrpProject();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 280px; height: 20px\">\r\n            "));
            global::Anthem.Label __ctrl3;
            __ctrl3 = this.__BuildControlLblDestination();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.DropDownList __ctrl4;
            __ctrl4 = this.__BuildControlDrpDestination();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       </td>        \r\n        <td style=\"width: 80px; height: 20px\">\r\n        "));
            global::Anthem.Label __ctrl5;
            __ctrl5 = this.__BuildControlLblProduct();
            __parser.AddParsedSubObject(__ctrl5);
            // The product value cell spans two columns. Counting the spans gives six columns in
            // the first row: 1 + 1 + 1 + 2 + 1.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 140px; height: 20px\" colspan=\"2\">\r\n         "));
            global::Anthem.Label __ctrl6;
            __ctrl6 = this.__BuildControlLblDataProduct();
            __parser.AddParsedSubObject(__ctrl6);
            // The image cell spans two rows, so the second row needs only five columns of its own.
            // Those are 1 + 1 + 1 + 2, and the image fills the sixth.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n       \r\n        <td style=\"width: 184px; height: 20px\" rowspan=\"2\" align=\"right\">\r\n        "));
            global::Anthem.Image __ctrl7;
            __ctrl7 = this.__BuildControlImgProject();
            __parser.AddParsedSubObject(__ctrl7);
            // Ends the first row after the image and starts the second row.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n    </tr>\r\n    <tr>       \r\n        <td style=\"width: 280px; height: 20px\">\r\n         "));
            global::Anthem.Label __ctrl8;
            __ctrl8 = this.__BuildControlLblSource();
            __parser.AddParsedSubObject(__ctrl8);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         "));
            global::Anthem.DropDownList __ctrl9;
            __ctrl9 = this.__BuildControlDrpSource();
            __parser.AddParsedSubObject(__ctrl9);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        <td style=\"width: 280px; height: 20px\">\r\n            "));
            global::Anthem.Label __ctrl10;
            __ctrl10 = this.__BuildControlLblPatient();
            __parser.AddParsedSubObject(__ctrl10);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.DropDownList __ctrl11;
            __ctrl11 = this.__BuildControlDrpPatient();
            __parser.AddParsedSubObject(__ctrl11);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        <td style=\"width: 80px; height: 20px\">\r\n        "));
            global::Anthem.Label __ctrl12;
            __ctrl12 = this.__BuildControlLblStatusLabel();
            __parser.AddParsedSubObject(__ctrl12);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td colspan=\"2\" style=\"width: 140px;height: 20px\">\r\n        "));
            global::Anthem.Label __ctrl13;
            __ctrl13 = this.__BuildControlLblDataStatusLabel();
            __parser.AddParsedSubObject(__ctrl13);
            // Closes the last cell, the second row and the table opened at the start of this
            // method.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n      \r\n        \r\n    </tr>\r\n</table>\r\n\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the control passed in with its top-level children in render order. The header
        /// panel comes first, then the detail panel, and each is followed by a newline literal.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_callcenterheader_ascx __ctrl) {
            global::Anthem.Panel __ctrl1;
            __ctrl1 = this.__BuildControlPnlCallCenterHeader();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel __ctrl2;
            __ctrl2 = this.__BuildControlPnlActionPlan();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Runs while the control initializes, before the tree exists.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first, before the resource pointer is registered and
            // the children are added.
            base.FrameworkInitialize();
            // Points this instance at the shared resource, starting at offset 0.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_callcenterheader_ascx.__stringResource, 0);
            // Builds the children into this instance itself, which is why the tree builder takes
            // the control as its argument.
            this.__BuildControlTree(this);
        }
    }
}
