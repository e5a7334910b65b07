/*
 * Builds a one-row table for a selectable question: a checkbox in the left cell and, in the right
 * cell, a div that holds an empty placeholder. Each builder stores its control in the matching
 * base-class field, so the code-behind can read the checkbox and add content to the placeholder.
 * FrameworkInitialize builds the tree once the base has initialized.
 */
namespace ASP {
    using System.Web.UI;

    /// <summary>
    /// Control class for Formulaire/Question.ascx, in the form of the other compiled controls: the
    /// form's Area control names this type, and no markup for it was shipped. It builds the three
    /// controls its code-behind declares, laid out as FormulaireExceptional/Question.ascx.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_formulaire_question_ascx : global::Modules.Projects.Controls.Formulaire.Modules_Projects_Controls_Formulaire_Question {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_formulaire_question_ascx() {
            // As in the other control, this path sets the template directory from which contained
            // controls resolve relative URLs.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Formulaire/Question.ascx";
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildControlChkSelected() {
            global::Anthem.CheckBox @__ctrl = new global::Anthem.CheckBox();
            this.ChkSelected = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkSelected";
            // The 15-pixel height matches the height:15px of the top-aligned cell the checkbox is
            // placed in, so the box fits that cell.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(15, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.PlaceHolder @__BuildControlPH_Question() {
            global::Anthem.PlaceHolder @__ctrl = new global::Anthem.PlaceHolder();
            this.PH_Question = @__ctrl;
            @__ctrl.ID = "PH_Question";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlGenericControl @__BuildControldiv_Question() {
            // HtmlGenericControl("div") renders a div tag; its ID makes it addressable on the
            // server, and its only child is the placeholder.
            global::System.Web.UI.HtmlControls.HtmlGenericControl @__ctrl = new global::System.Web.UI.HtmlControls.HtmlGenericControl("div");
            this.div_Question = @__ctrl;
            @__ctrl.ID = "div_Question";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.@__BuildControlPH_Question());
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_formulaire_question_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The literals open the table and first cell, then switch to the second cell, then
            // close the row and table, so the checkbox and the question div must be added between
            // them in this order.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n    <tr>\r\n        <td valign=\"top\" style=\"height:15px\">\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlChkSelected());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td>\r\n          "));
            @__parser.AddParsedSubObject(this.@__BuildControldiv_Question());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       </td>\r\n   </tr>\r\n</table>\r\n"));
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base runs first and the tree is built next, so ChkSelected, div_Question and
            // PH_Question are set before the control's Init.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
