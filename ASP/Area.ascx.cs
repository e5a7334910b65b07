/*
 * Builds the child controls of a questionnaire area user control: a fixed-size scrolling div with
 * one Anthem placeholder inside it, into which code-behind can add content through the PH_Area
 * field.
 */
namespace ASP {
    using System.Web.UI;

    /// <summary>
    /// Control class for Questionnaires/Area.ascx, in the form of the other compiled controls: compiled
    /// classes name this type. It builds the div and the question placeholder of the area.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionnaires_area_ascx : global::Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Area {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionnaires_area_ascx() {
            // The path is set in the constructor, so the control knows its own virtual path before
            // any tree building runs.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Questionnaires/Area.ascx";
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.PlaceHolder @__BuildControlPH_Area() {
            global::Anthem.PlaceHolder @__ctrl = new global::Anthem.PlaceHolder();
            // The field is assigned before the ID is set, so code-behind reaches the same instance
            // that is placed inside the div.
            this.PH_Area = @__ctrl;
            @__ctrl.ID = "PH_Area";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_questionnaires_area_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div0\" style=\"overflow: auto; width: 473px; border-top-style: none; border-right-style: none;\r\n    border-left-style: none; height: 168px; border-bottom-style: none\">\r\n    "));
            // The placeholder sits between the opening and closing literals, so anything later
            // added to PH_Area renders inside the 473px by 168px scrolling div.
            @__parser.AddParsedSubObject(this.@__BuildControlPH_Area());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first, and then the three children are added in order:
            // open div, placeholder, close div.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
