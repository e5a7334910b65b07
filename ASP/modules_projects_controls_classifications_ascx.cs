/*
 * Defines the classifications user control: the first construction loads the string resource into
 * static fields, and FrameworkInitialize then builds the child controls. __BuildControlTree adds,
 * in rendering order, a menu panel holding the export button, a resource-based block of HTML, two
 * labelled list boxes with two image buttons between them, a panel holding LblDep, and a hidden
 * two-column grid of therapeutic class labels. Each builder creates one control, stores it in its
 * inherited field, applies any named skin, sets properties and wires its handler. The list boxes
 * send Anthem callbacks when their selection changes.
 */
namespace ASP {
    using System;
    using System.Data.OleDb;
    using System.Data.SqlClient;
    using System.Web;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.Profile;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Web.Caching;
    using System.Drawing;
    using AnthemExtensions;
    using Anthem;
    using Modules.Projects.Controls;
    using System.Data.SqlTypes;
    using CrystalDecisions.CrystalReports;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.Shared;
    using CrystalDecisions.Web;

    
    /// <summary>
    /// The class is not partial, so the control fields the builders assign and the event handlers
    /// they wire are inherited from Modules_Projects_Controls_Classifications.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_classifications_ascx : Modules.Projects.Controls.Modules_Projects_Controls_Classifications {
        
        /// <summary>
        /// Static, so the flag and the resource are shared by every instance of the control in the
        /// application domain.
        /// </summary>
        private static bool __initialized;
        /// <summary>
        /// Holds the data that SetStringResourcePointer and CreateResourceBasedLiteralControl draw
        /// literal HTML from.
        /// </summary>
        private static object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_classifications_ascx() {

// Gives the control its app-relative location, so paths it resolves start from
// ~/Modules/Projects/Controls.
this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Classifications.ascx";

            // Check-and-set: the first instance reads the resource, and later constructors skip
            // ReadStringResource and reuse the static copy.
            if ((modules_projects_controls_classifications_ascx.__initialized == false)) {

modules_projects_controls_classifications_ascx.__stringResource = this.ReadStringResource();

modules_projects_controls_classifications_ascx.__initialized = true;

            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnExport() {

            Anthem.ImageButton __ctrl;

this.ImgBtnExport = __ctrl = new Anthem.ImageButton();

// SkinID is set before ApplyStyleSheetSkin so the named ImgBtnExport skin is the one applied.
__ctrl.SkinID = "ImgBtnExport";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "ImgBtnExport";

// The height is set after the skin, so this 20px value overrides any height the skin supplies.
__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);

((System.Web.UI.WebControls.ImageButton)(__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);

// The Click handler is attached before the button is returned, so it is in place before the
// control joins the tree and postback events are raised.
return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlAuthorization() {

            Anthem.Panel __ctrl;

this.PnlAuthorization = __ctrl = new Anthem.Panel();

// Uses the PnlMenu skin rather than a skin named after the panel.
__ctrl.SkinID = "PnlMenu";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "PnlAuthorization";

__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);

__ctrl.Width = new System.Web.UI.WebControls.Unit(783D, System.Web.UI.WebControls.UnitType.Pixel);

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px;width:783px\">\r\n    <tr>\r\n        <td style=\"width: 250px; height: 20px;\" valign=\"middle\">\r\n            "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnExport());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 130px; height: 20px\" >\r\n        </td>\r\n        <td style=\"width: 200px; height: 20px;\">\r\n        </td>\r\n        <td valign=\"top\" align=\"right\" style=\"height: 20px;\">\r\n        </td>\r\n    </tr>\r\n</table>\r\n"));

// Only the first of the four cells holds content, the export button; the other three are empty
// spacers across the 783px row.
return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblSelectedTherapeuticClass2() {

            Anthem.Label __ctrl;

this.LblSelectedTherapeuticClass2 = __ctrl = new Anthem.Label();

__ctrl.SkinID = "LblStandard";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "LblSelectedTherapeuticClass2";

// Bold, verdana and 11px are set after the LblStandard skin, so they override any font the skin
// gives.
__ctrl.Font.Bold = true;

__ctrl.Font.Names = new string[] {
                "verdana"};

__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));

// The caption is a fixed English string, not read from the string resource.
__ctrl.Text = "Selected Therapeutic Class 2";

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstSelectedTherapeuticClass2() {

            Anthem.ListBox __ctrl;

this.LstSelectedTherapeuticClass2 = __ctrl = new Anthem.ListBox();

__ctrl.SkinID = "LstStandard";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "LstSelectedTherapeuticClass2";

// AutoCallBack makes a selection change send an Anthem callback, which raises SelectedIndexChanged
// and runs LstSelectedTherapeuticClass2_SelectedIndexChanged.
__ctrl.AutoCallBack = true;

// AutoUpdateAfterCallBack re-renders the list after each callback, so changes made to its items on
// the server show up in the browser.
__ctrl.AutoUpdateAfterCallBack = true;

__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));

__ctrl.Height = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);

// SelectionMode is left at its default, Single, unlike LstTherapeuticClass2, which allows several
// items.
__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);

((System.Web.UI.WebControls.ListControl)(__ctrl)).SelectedIndexChanged += new System.EventHandler(this.LstSelectedTherapeuticClass2_SelectedIndexChanged);

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelectDroite() {

            Anthem.ImageButton __ctrl;

this.ImgBtnSelectDroite = __ctrl = new Anthem.ImageButton();

__ctrl.SkinID = "ImgBtnSelectDroite";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "ImgBtnSelectDroite";

((System.Web.UI.WebControls.ImageButton)(__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectDroite_Click);

// Clicks go to ImgBtnSelectDroite_Click; this button and ImgBtnSelectGauche sit one above the
// other in the 50px column between the two list boxes.
return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelectGauche() {

            Anthem.ImageButton __ctrl;

this.ImgBtnSelectGauche = __ctrl = new Anthem.ImageButton();

__ctrl.SkinID = "ImgBtnSelectGauche";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "ImgBtnSelectGauche";

((System.Web.UI.WebControls.ImageButton)(__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectGauche_Click);

// Clicks go to ImgBtnSelectGauche_Click.
return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblTherapeuticClass2() {

            Anthem.Label __ctrl;

this.LblTherapeuticClass2 = __ctrl = new Anthem.Label();

__ctrl.SkinID = "LblStandard";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "LblTherapeuticClass2";

__ctrl.Font.Bold = true;

__ctrl.Font.Names = new string[] {
                "verdana"};

__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));

__ctrl.Text = "Therapeutic Class 2";

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstTherapeuticClass2() {

            Anthem.ListBox __ctrl;

this.LstTherapeuticClass2 = __ctrl = new Anthem.ListBox();

__ctrl.SkinID = "LstStandard";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "LstTherapeuticClass2";

// A selection change still sends an Anthem callback because AutoCallBack is on, but no
// SelectedIndexChanged handler is wired to this list.
__ctrl.AutoCallBack = true;

__ctrl.AutoUpdateAfterCallBack = true;

__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));

__ctrl.Height = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);

// Multiple selection lets several items be chosen at once, unlike the single-select list beside
// it.
__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;

__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDep() {

            Anthem.Label __ctrl;

this.LblDep = __ctrl = new Anthem.Label();

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "LblDep";

// Its Text is re-rendered after every callback even though the enclosing PnlDep is not marked for
// updates.
__ctrl.AutoUpdateAfterCallBack = true;

__ctrl.Text = "";

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlDep() {

            Anthem.Panel __ctrl;

this.PnlDep = __ctrl = new Anthem.Panel();

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "PnlDep";

__ctrl.Height = new System.Web.UI.WebControls.Unit(120D, System.Web.UI.WebControls.UnitType.Pixel);

__ctrl.Width = new System.Web.UI.WebControls.Unit(765D, System.Web.UI.WebControls.UnitType.Pixel);

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td style=\"width: 765px; height:130px;font-family:Verdana;font-size:9px\"  valign=\"bottom\">\r\n                    "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlLblDep());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n     </table>\r\n"));

// The single cell aligns its content to the bottom, so LblDep's text sits at the foot of the
// panel.
return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control4(System.Web.UI.WebControls.TableItemStyle __ctrl) {

// Fixes the cells of the first column at 100px.
__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);

        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control3() {
            System.Web.UI.WebControls.BoundField __ctrl = new System.Web.UI.WebControls.BoundField();

// The field name must exist in the bound data; BoundField throws during binding if it is missing.
__ctrl.DataField = "TherapeuticClass1Label";

__ctrl.HeaderText = "TherapeuticClass1Label";

// SortExpression only matters when sorting is enabled, and the grid's builder leaves AllowSorting
// at its default of false.
__ctrl.SortExpression = "TherapeuticClass1Label";

// The column's existing ItemStyle object is passed in and its width set in place.
this.__BuildControl__control4(__ctrl.ItemStyle);

            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control6(System.Web.UI.WebControls.TableItemStyle __ctrl) {

__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);

        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control5() {
            System.Web.UI.WebControls.BoundField __ctrl = new System.Web.UI.WebControls.BoundField();

// The second column binds TherapeuticClass2Label the same way, with the same 100px cell width.
__ctrl.DataField = "TherapeuticClass2Label";

__ctrl.HeaderText = "TherapeuticClass2Label";

__ctrl.SortExpression = "TherapeuticClass2Label";

this.__BuildControl__control6(__ctrl.ItemStyle);

            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {

            System.Web.UI.WebControls.BoundField __ctrl1;

// The order of Add sets column order: TherapeuticClass1Label is column 0 and
// TherapeuticClass2Label column 1.
__ctrl.Add(__ctrl1 = this.__BuildControl__control3());

__ctrl.Add(__ctrl1 = this.__BuildControl__control5());

        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGvClassification() {

            AnthemExtensions.GridView __ctrl;

this.GvClassification = __ctrl = new AnthemExtensions.GridView();

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "GvClassification";

// With auto-generation off, the grid shows only the two bound columns, whatever other fields the
// data has.
__ctrl.AutoGenerateColumns = false;

// Starts hidden, so it renders nothing until code sets Visible; it can still be data-bound while
// invisible.
__ctrl.Visible = false;

__ctrl.Width = new System.Web.UI.WebControls.Unit(140D, System.Web.UI.WebControls.UnitType.Pixel);

this.__BuildControl__control2(__ctrl.Columns);

return __ctrl;
        }
        
        /// <summary>
        /// Children render in the order added: the menu panel, a literal read from the string
        /// resource at offset 667 with length 378, the two list columns with the buttons between
        /// them, closing literals, PnlDep and the hidden grid; the resource literal needs
        /// __stringResource set by FrameworkInitialize first.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_controls_classifications_ascx __ctrl) {

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlAuthorization());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.CreateResourceBasedLiteralControl(667, 378, true));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlLblSelectedTherapeuticClass2());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlLstSelectedTherapeuticClass2());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td align=\"center\" style=\"width: 50px\" valign=\"middle\">\r\n                "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnSelectDroite());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnSelectGauche());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 350px\" align=\"left\">\r\n                "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlLblTherapeuticClass2());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlLstTherapeuticClass2());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n    </table>\r\n</div>\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlDep());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlGvClassification());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));

        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base class is initialised first, before this control adds anything of its own.
            base.FrameworkInitialize();

// Registers the static string resource read by the constructor, so the resource-based literal in
// the tree can be created.
this.SetStringResourcePointer(__stringResource, 0);

// Building the tree here gives the control all its children before their Init and view state
// restore run.
this.__BuildControlTree(this);

        }
    }
}
