/*
 * Builds a Question user control laid out as a one-row, two-cell HTML table. The left cell holds
 * the Anthem CheckBox ChkSelected, and the right cell holds a server-side div_Question that wraps
 * an empty Anthem PlaceHolder, PH_Question. Each built child is assigned to the matching inherited
 * field, so base-class code can read the checkbox and fill the placeholder. The constructor sets
 * the app-relative path and loads the shared string resource once per process. FrameworkInitialize
 * attaches that resource and then builds the tree, emitting the static table markup as literal
 * controls between the server controls in render order.
 */
#region Namespaces


using System.Web.UI;
using System.Web.UI.WebControls;

using Resources;

#endregion
namespace ASP
{
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionnaires_question_ascx : global::Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Question
    {
        /// <summary>
        /// Per-class flag; once true, later instances reuse __stringResource instead of reading it
        /// again.
        /// </summary>
        private static bool __initialized;
        
        private static object __stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionnaires_question_ascx()
        {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Questionnaires/Question.ascx";
            if ((global::ASP.modules_projects_controls_questionnaires_question_ascx.__initialized == false))
            {
                global::ASP.modules_projects_controls_questionnaires_question_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_questionnaires_question_ascx.__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox __BuildControlChkSelected()
        {
            global::Anthem.CheckBox @__ctrl;
            @__ctrl = new global::Anthem.CheckBox();
            this.ChkSelected = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(15D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ID = "ChkSelected";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.PlaceHolder __BuildControlPH_Question()
        {
            global::Anthem.PlaceHolder @__ctrl;
            @__ctrl = new global::Anthem.PlaceHolder();
            this.PH_Question = @__ctrl;
            @__ctrl.ID = "PH_Question";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlGenericControl __BuildControldiv_Question()
        {
            global::System.Web.UI.HtmlControls.HtmlGenericControl @__ctrl;
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlGenericControl("div");
            this.div_Question = @__ctrl;
            @__ctrl.ID = "div_Question";
            global::System.Web.UI.IParserAccessor __parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            global::System.Web.UI.LiteralControl @__ctrl1;
            @__ctrl1 = new global::System.Web.UI.LiteralControl("\r\n            ");
            __parser.AddParsedSubObject(@__ctrl1);
            global::Anthem.PlaceHolder @__ctrl2 = this.__BuildControlPH_Question();
            __parser.AddParsedSubObject(@__ctrl2);
            global::System.Web.UI.LiteralControl @__ctrl3;
            @__ctrl3 = new global::System.Web.UI.LiteralControl("\r\n          ");
            __parser.AddParsedSubObject(@__ctrl3);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_questionnaires_question_ascx __ctrl)
        {
            // The order of AddParsedSubObject calls is the render order: opening table markup,
            // checkbox, cell break, question div, closing markup. Moving a call moves that piece
            // of HTML and can leave the table tags unbalanced.
            global::System.Web.UI.IParserAccessor __parser = ((global::System.Web.UI.IParserAccessor)(__ctrl));
            global::System.Web.UI.LiteralControl @__ctrl1;
            @__ctrl1 = new global::System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n    <tr>\r\n        <td valign=\"top\" style=\"height:15px\">\r\n            ");
            __parser.AddParsedSubObject(@__ctrl1);
            global::Anthem.CheckBox @__ctrl2 = this.__BuildControlChkSelected();
            __parser.AddParsedSubObject(@__ctrl2);
            global::System.Web.UI.LiteralControl @__ctrl3;
            @__ctrl3 = new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td>\r\n          ");
            __parser.AddParsedSubObject(@__ctrl3);
            global::System.Web.UI.HtmlControls.HtmlGenericControl @__ctrl4 = this.__BuildControldiv_Question();
            __parser.AddParsedSubObject(@__ctrl4);
            global::System.Web.UI.LiteralControl @__ctrl5;
            @__ctrl5 = new global::System.Web.UI.LiteralControl("\r\n       </td>\r\n   </tr>\r\n</table> ");
            __parser.AddParsedSubObject(@__ctrl5);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_questionnaires_question_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
