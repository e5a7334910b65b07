/*
 * Renders a Choice_Calendar user control whose only content is one ExtendCalendar followed by a
 * line break. The constructor fixes the control's app-relative path. On the first construction in
 * the process, it also reads a string resource into a static field that all instances share. When
 * the framework initialises the control, FrameworkInitialize runs the base step, points the
 * control at that shared resource and then builds the child tree. Building the tree creates the
 * calendar and assigns it to the inherited ExtendCalendar1 field, so base-class code can use it.
 */
#region Namespaces


using System.Web.UI;
using System.Web.UI.WebControls;

using Resources;

#endregion
namespace ASP
{
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionnaires_choice_calendar_ascx : global::Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Choice_Calendar
    {
        /// <summary>
        /// Process-wide flag shared by all instances; the first constructor sets it so later
        /// instances skip reading the resource again.
        /// </summary>
        private static bool __initialized;
        
        private static object __stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionnaires_choice_calendar_ascx()
        {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Questionnaires/Choice_Calendar.ascx";
            if ((global::ASP.modules_projects_controls_questionnaires_choice_calendar_ascx.__initialized == false))
            {
                global::ASP.modules_projects_controls_questionnaires_choice_calendar_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_questionnaires_choice_calendar_ascx.__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.Choices.ExtendCalendar __BuildControlExtendCalendar1()
        {
            global::Privetec.Web.Controls.Choices.ExtendCalendar @__ctrl;
            @__ctrl = new global::Privetec.Web.Controls.Choices.ExtendCalendar();
            this.ExtendCalendar1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ExtendCalendar1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_questionnaires_choice_calendar_ascx __ctrl)
        {
            global::Privetec.Web.Controls.Choices.ExtendCalendar @__ctrl1 = this.__BuildControlExtendCalendar1();
            // The user control itself is the parent, and children are added through the parser
            // interface in render order: calendar first, then the CRLF literal.
            global::System.Web.UI.IParserAccessor __parser = ((global::System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(@__ctrl1);
            global::System.Web.UI.LiteralControl @__ctrl2;
            @__ctrl2 = new global::System.Web.UI.LiteralControl("\r\n");
            __parser.AddParsedSubObject(@__ctrl2);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize()
        {
            // The base step runs first, and the shared resource is attached before
            // __BuildControlTree so the tree is built with it already in place.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_questionnaires_choice_calendar_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
