/*
 * Builds the fixed set of child controls for the ProjectFormsDep user control when the framework
 * initializes it. FrameworkInitialize runs base setup and then fills the control tree in markup
 * order: a menu panel holding a cancel image button, an Anthem panel whose table wraps an Anthem
 * label, and an empty detail panel. The panels, button and label are assigned to members of the
 * base class, so its code can read them once the tree exists.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Control class for ProjectFormsDep.ascx, in the form of the other compiled controls: the
    /// ProjectFormsDep page names this type. It builds the controls of the shipped markup.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_projectformsdep_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ProjectFormsDep {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_projectformsdep_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProjectFormsDep.ascx";
        }

        /// <summary>
        /// PnlMenu and PnlDetail share this builder, so both get the "PnlMenu" skin, a 320x20 pixel
        /// size and left alignment; only the ID differs.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel @__BuildPanel(string id) {
            Panel @__ctrl = new Panel();
            @__ctrl.SkinID = "PnlMenu";
            // The skin is applied before the explicit size and alignment are set, so those later
            // values win over the skin's.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.Height = new Unit(20, UnitType.Pixel);
            @__ctrl.HorizontalAlign = HorizontalAlign.Left;
            @__ctrl.Width = new Unit(320, UnitType.Pixel);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_projectformsdep_ascx @__ctrl) {
            // Children added through this accessor render in the order they are added.
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            this.PnlMenu = this.@__BuildPanel("PnlMenu");
            this.ImgBtnCancel = new ImageButton();
            this.ImgBtnCancel.SkinID = "ImgBtn_mn_cancel";
            this.ImgBtnCancel.ApplyStyleSheetSkin(this.Page);
            this.ImgBtnCancel.ID = "ImgBtnCancel";
            // A click posts back to ImgBtnCancel_Click in the base class.
            this.ImgBtnCancel.Click += new ImageClickEventHandler(this.ImgBtnCancel_Click);
            ((IParserAccessor)(this.PnlMenu)).AddParsedSubObject(this.ImgBtnCancel);
            @__parser.AddParsedSubObject(this.PnlMenu);

            this.PnlDep = new global::Anthem.Panel();
            this.PnlDep.ApplyStyleSheetSkin(this.Page);
            this.PnlDep.ID = "PnlDep";
            this.PnlDep.Height = new Unit(100, UnitType.Pixel);
            this.PnlDep.HorizontalAlign = HorizontalAlign.Left;
            this.PnlDep.Width = new Unit(320, UnitType.Pixel);
            IParserAccessor @__dep = ((IParserAccessor)(this.PnlDep));
            @__dep.AddParsedSubObject(new LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td style=\"font-size: 9px; width: 320px; font-family: Verdana; height:100px\" valign=\"middle\">\r\n                "));
            this.LblDep = new global::Anthem.Label();
            this.LblDep.ApplyStyleSheetSkin(this.Page);
            this.LblDep.ID = "LblDep";
            // The label is sent again after each Anthem callback, so text set during a callback
            // shows without a full postback.
            this.LblDep.AutoUpdateAfterCallBack = true;
            this.LblDep.Text = "";
            @__dep.AddParsedSubObject(this.LblDep);
            @__dep.AddParsedSubObject(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(this.PnlDep);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n"));
            this.PnlDetail = this.@__BuildPanel("PnlDetail");
            @__parser.AddParsedSubObject(this.PnlDetail);
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The tree is built right after base initialization, so the member controls are set
            // before later lifecycle handlers use them.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
