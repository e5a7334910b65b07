/*
 * Builds the child controls of the data visibility user control in code. Each builder method
 * creates one control, stores it in its field, applies the page's stylesheet skin, sets its
 * properties and returns it so a parent can add it. __BuildControlTree adds the top-level panels
 * to the control in rendering order, with newline literals between them. PnlPriseEnCharge and
 * PnlFormDetail wrap their own child builders in literal HTML. FrameworkInitialize registers the
 * string resource and then runs the whole chain once per instance.
 */
namespace ASP {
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
    using AnthemExtensions;
    using Anthem;
    using Modules.Projects.Controls;
    using System.Data.SqlTypes;
    using CrystalDecisions.CrystalReports;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.Shared;
    using CrystalDecisions.Web;

    
    public partial class modules_projects_controls_datavisibility_ascx : Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility {
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVPriseEnCharge() {

            AnthemExtensions.GridView __ctrl;

// The field is assigned at once, so GVPriseEnCharge refers to this grid before any of its setup
// below has run.
this.GVPriseEnCharge = __ctrl = new AnthemExtensions.GridView();

// ApplyStyleSheetSkin runs before the explicit properties, so every value set below overrides
// whatever the page's stylesheet theme gives this grid.
__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "GVPriseEnCharge";

__ctrl.AllowPaging = true;

// Paging stays on while the built-in pager row is hidden, so the grid shows one page of rows at a
// time and offers no pager links of its own; the page index has to be changed from code.
__ctrl.PagerSettings.Visible = false;

__ctrl.AllowSorting = true;

__ctrl.AscImage = "";

// With auto-generation off, only the columns added to the Columns collection below are shown;
// other fields in the bound data are ignored.
__ctrl.AutoGenerateColumns = false;

// Each row's DataKeys entry will hold its BeginDateLabel value, which handlers can read back by
// row index without a visible column for it.
string[] dataKeyNames = new string[] {
            "BeginDateLabel"};

__ctrl.DataKeyNames = dataKeyNames;

__ctrl.DescImage = "";

__ctrl.HidePagerOnOnePage = false;

__ctrl.RowClickEvent = default(AnthemExtensions.RowClickEvent);

__ctrl.TotalRecordString = "";

__ctrl.UseCoolPager = false;

// At 1214px the grid is wider than the 974px scroll div that wraps it, so that div's overflow:auto
// gives it a horizontal scrollbar.
__ctrl.Width = new System.Web.UI.WebControls.Unit(1214D, System.Web.UI.WebControls.UnitType.Pixel);

// The casts reach the base GridView's Columns and HeaderStyle, which are handed to their builders
// to populate; row binding and sorting are then routed to GVPatient_RowDataBound and
// GVPatient_Sorting.
this.__BuildControl__control159(((System.Web.UI.WebControls.GridView)(__ctrl)).Columns);

this.__BuildControl__control188(((System.Web.UI.WebControls.GridView)(__ctrl)).HeaderStyle);

((System.Web.UI.WebControls.GridView)(__ctrl)).RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVPatient_RowDataBound);

((System.Web.UI.WebControls.GridView)(__ctrl)).Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVPatient_Sorting);

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlPriseEnCharge() {

            Anthem.Panel __ctrl;

this.PnlPriseEnCharge = __ctrl = new Anthem.Panel();

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "PnlPriseEnCharge";

// AutoUpdateAfterCallBack makes Anthem re-render this panel after every callback, which is how a
// server-side change to Visible reaches the browser without a full postback.
__ctrl.AutoUpdateAfterCallBack = true;

// Hidden at start, so neither the panel nor its children are rendered until server code sets
// Visible to true.
__ctrl.Visible = false;

__ctrl.Height = new System.Web.UI.WebControls.Unit(157D, System.Web.UI.WebControls.UnitType.Pixel);

__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;

__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div8\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos8();\">\r\n "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPanel1());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlGVPriseEnCharge());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));

// The children were added in a fixed order: an opening scroll div whose onscroll calls
// setScrollPos8, Panel1, the grid, then the closing div; the two div literals only balance if they
// stay around the controls in this order.
return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFormDetail1() {

            Anthem.Label __ctrl;

this.LblFormDetail1 = __ctrl = new Anthem.Label();

// SkinID has to be set before ApplyStyleSheetSkin, because the named LblStandard skin is chosen
// during that call.
__ctrl.SkinID = "LblStandard";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "LblFormDetail1";

// The label renders empty until code assigns Text; it fills the first of the three 320px table
// cells in PnlFormDetail.
__ctrl.Text = "";

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFormDetail2() {

            Anthem.Label __ctrl;

// Built the same way as LblFormDetail1; it sits in the second 320px cell.
this.LblFormDetail2 = __ctrl = new Anthem.Label();

__ctrl.SkinID = "LblStandard";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "LblFormDetail2";

__ctrl.Text = "";

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFormDetail3() {

            Anthem.Label __ctrl;

// Built the same way again; it sits in the third 320px cell.
this.LblFormDetail3 = __ctrl = new Anthem.Label();

__ctrl.SkinID = "LblStandard";

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "LblFormDetail3";

__ctrl.Text = "";

return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFormDetail() {

            Anthem.Panel __ctrl;

this.PnlFormDetail = __ctrl = new Anthem.Panel();

__ctrl.ApplyStyleSheetSkin(this.Page);

__ctrl.ID = "PnlFormDetail";

__ctrl.AutoUpdateAfterCallBack = true;

// Like PnlPriseEnCharge, it starts hidden and relies on AutoUpdateAfterCallBack to appear once
// code makes it visible during a callback.
__ctrl.Visible = false;

__ctrl.Height = new System.Web.UI.WebControls.Unit(161D, System.Web.UI.WebControls.UnitType.Pixel);

__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;

__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);

// ScrollBars.Auto lets the panel scroll when the three labels' text grows beyond the 160px-high
// table.
__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"2\" cellspacing=\"2\" style=\"width: 974px; height: 160px\">\r\n            <tr>\r\n                <td style=\"width: 320px\"  valign=\"top\">\r\n                    "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlLblFormDetail1());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 320px\" valign=\"top\">\r\n                    "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlLblFormDetail2());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 320px\" valign=\"top\">\r\n                    "));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlLblFormDetail3());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n"));

// The three labels were placed one per cell of a single-row table, in the order 1, 2, 3 from left
// to right.
return __ctrl;
        }
        
        /// <summary>
        /// Adds the top-level panels in the order they render, each followed by a newline literal
        /// except the last; PnlPriseEnCharge and PnlFormDetail come after all the visibility
        /// panels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_controls_datavisibility_ascx __ctrl) {

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlMenu());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlVisibilityQuotasPatients());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlVisibilityIntervenings());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlVisibilityWorkPlaces());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlVisibilitySectors());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlVisibilityPatients());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlDetailPatient());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlVisibilityForms());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlVisibilityFollowUps());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlVisibilityEvents());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlDep());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlPriseEnCharge());

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

((System.Web.UI.IParserAccessor)(__ctrl)).AddParsedSubObject(this.__BuildControlPnlFormDetail());
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base class is initialised first, before this control adds anything of its own.
            base.FrameworkInitialize();

// Points the control at the shared string resource before any child is built, so resource-based
// literals created while building can read from it.
this.SetStringResourcePointer(__stringResource, 0);

// Building the tree here gives the control all its children before their Init and view state
// restore run.
this.__BuildControlTree(this);
        }
    }
}
