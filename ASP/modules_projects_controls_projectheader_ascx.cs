/*
 * Builds the project header's control tree when the framework initializes this control: a menu
 * panel holding an action-plan menu, then a details panel with a project drop-down, paired title
 * and data labels, and an image. Each builder creates its control, stores it in an inherited field
 * so the base class can reach it, applies the page skin, and then sets the ID and layout. Static
 * HTML between the children is added as literal controls. The order of the AddParsedSubObject
 * calls is the order in which the pieces render.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Control class for ProjectHeader.ascx, in the form of the other compiled controls: Quotas,
    /// FollowUp, CallCenter and EventManagement name this type. It builds the controls of the
    /// shipped markup (Modules/Projects/Controls/ProjectHeader.ascx).
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_projectheader_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ProjectHeader {

        /// <summary>
        /// The constructor sets the app-relative path of the markup, which the framework uses as
        /// this control's template directory when it resolves relative URLs such as the image path
        /// below.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_projectheader_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProjectHeader.ascx";
        }

        /// <summary>
        /// Shared label builder: it applies the skin named by skinId first and then sets ID and an
        /// empty Text, so these values win over anything the skin sets. The caller must store the
        /// result in its own field, as in LblProduct built with skin LblDetailTitle.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildLabel(string id, string skinId) {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            @__ctrl.SkinID = skinId;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// The menu panel and its table are 974px wide, matching the details panel, so both rows
        /// line up on the page.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlMenuActionPlan() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlMenuActionPlan = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuActionPlan";
            @__ctrl.Height = new Unit(25, UnitType.Pixel);
            @__ctrl.HorizontalAlign = HorizontalAlign.Right;
            @__ctrl.Width = new Unit(974, UnitType.Pixel);
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 974px\">\r\n        <tr>\r\n            <td align=\"right\">\r\n                "));
            global::skmMenu.Menu @__menu = new global::skmMenu.Menu();
            this.MnuActionPlans = @__menu;
            @__menu.ApplyStyleSheetSkin(this.Page);
            @__menu.ID = "MnuActionPlans";
            // The click handler is wired while the tree is built, so menu clicks reach
            // MnuActionPlans_MenuItemClick on the inherited class in every request.
            @__menu.MenuItemClick += new global::skmMenu.MenuItemClickedEventHandler(this.MnuActionPlans_MenuItemClick);
            @__parser.AddParsedSubObject(@__menu);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// The details panel lays out a two-row table: project, product, responsible and image in
        /// the first row; timing, launch date and status in the second. The image cell spans both
        /// rows.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlActionPlan() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlActionPlan = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlActionPlan";
            @__ctrl.Width = new Unit(974, UnitType.Pixel);
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n       <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 974px\">\r\n    <tr>\r\n        <td style=\"width: 230px; height: 20px\">\r\n            "));
            global::Anthem.DropDownList @__drp = new global::Anthem.DropDownList();
            this.DrpProject = @__drp;
            @__drp.SkinID = "DrpStandard";
            @__drp.ApplyStyleSheetSkin(this.Page);
            @__drp.ID = "DrpProject";
            // With AutoCallBack on, choosing another project goes back to the server through
            // Anthem and raises DrpProject_SelectedIndexChanged without a full page reload.
            @__drp.AutoCallBack = true;
            @__drp.Width = new Unit(195, UnitType.Pixel);
            @__drp.SelectedIndexChanged += new System.EventHandler(this.DrpProject_SelectedIndexChanged);
            @__parser.AddParsedSubObject(@__drp);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td style=\"width: 280px; height: 20px\">\r\n         "));
            @__parser.AddParsedSubObject(this.LblProduct = this.@__BuildLabel("LblProduct", "LblDetailTitle"));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        "));
            @__parser.AddParsedSubObject(this.LblDataProduct = this.@__BuildLabel("LblDataProduct", "LblStandard"));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>        \r\n        <td style=\"width: 150px; height: 20px\">\r\n            "));
            @__parser.AddParsedSubObject(this.LblResponsible = this.@__BuildLabel("LblResponsible", "LblDetailTitle"));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td colspan=\"3\" style=\"height: 20px\">\r\n            "));
            @__parser.AddParsedSubObject(this.LblDataResponsible = this.@__BuildLabel("LblDataResponsible", "LblStandard"));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td style=\"width: 184px; height: 20px\" rowspan=\"2\" align=\"right\">\r\n        "));
            // The image has a fixed 130 by 40 pixel size and a default URL. The URL is relative,
            // so it resolves against the control's own folder.
            global::Anthem.Image @__img = new global::Anthem.Image();
            this.ImgProject = @__img;
            @__img.ApplyStyleSheetSkin(this.Page);
            @__img.ID = "ImgProject";
            @__img.Width = new Unit(130, UnitType.Pixel);
            @__img.ImageUrl = "../../../Images/Logo/logo_lantus.bmp";
            @__img.Height = new Unit(40, UnitType.Pixel);
            @__parser.AddParsedSubObject(@__img);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n         </td>\r\n    </tr>\r\n    <tr>       \r\n        <td style=\"width: 230px\">\r\n         "));
            // Second-row labels get explicit font sizes after the helper returns, because the
            // helper sets no font: 10px for the timing title and 11px for its data.
            global::Anthem.Label @__lbl = this.@__BuildLabel("LblTimingFrequency", "LblDetailTitle");
            @__lbl.Font.Size = new FontUnit(new Unit(10, UnitType.Pixel));
            @__parser.AddParsedSubObject(this.LblTimingFrequency = @__lbl);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        "));
            // The local variable is reused here; the first label is already stored in
            // LblTimingFrequency and in the panel, so nothing is lost.
            @__lbl = this.@__BuildLabel("LblDataTimingFrequency", "LblStandard");
            @__lbl.Font.Size = new FontUnit(new Unit(11, UnitType.Pixel));
            @__parser.AddParsedSubObject(this.LblDataTimingFrequency = @__lbl);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td style=\"width: 280px\">\r\n        "));
            @__parser.AddParsedSubObject(this.LblLaunchDate = this.@__BuildLabel("LblLaunchDate", "LblDetailTitle"));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        "));
            @__parser.AddParsedSubObject(this.LblDataLaunchDate = this.@__BuildLabel("LblDataLaunchDate", "LblStandard"));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td style=\"width: 150px\">\r\n        "));
            @__parser.AddParsedSubObject(this.LblStatusLabel = this.@__BuildLabel("LblStatusLabel", "LblDetailTitle"));
            @__parser.AddParsedSubObject(new LiteralControl("&nbsp;\r\n        </td>\r\n        <td colspan=\"3\">\r\n        "));
            @__parser.AddParsedSubObject(this.LblDataStatusLabel = this.@__BuildLabel("LblDataStatusLabel", "LblStandard"));
            @__parser.AddParsedSubObject(new LiteralControl("</td>\r\n        \r\n    </tr>\r\n</table>\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// The menu panel is added first, then a line break, then the details panel. Swapping these
        /// calls would swap their order on the page.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_projectheader_ascx @__ctrl) {
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlMenuActionPlan());
            @__parser.AddParsedSubObject(new LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlActionPlan());
        }

        /// <summary>
        /// The base initialization runs before the tree is built. Every child control and its field
        /// therefore exist before later lifecycle stages run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
