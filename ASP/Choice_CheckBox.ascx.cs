/*
 * Renders a Choice_CheckBox user control whose only content is one ExtendCheckBoxList, stored in
 * the inherited ExtendCheckBoxList1 field for the base class to use. The constructor sets the
 * control's app-relative path and a static flag. Unlike the other choice controls here, it reads
 * no string resource, so FrameworkInitialize simply runs the base step and then builds the tree.
 */
#region Namespaces

using System.Web.UI;

#endregion

namespace ASP
{
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionnaires_choice_checkbox_ascx : global::Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Choice_CheckBox
    {
        /// <summary>
        /// Shared by every instance; the first constructor sets it and later constructors only read
        /// it.
        /// </summary>
        private static bool __initialized;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionnaires_choice_checkbox_ascx()
        {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Questionnaires/Choice_CheckBox.ascx";
            if ((global::ASP.modules_projects_controls_questionnaires_choice_checkbox_ascx.__initialized == false))
            {
                global::ASP.modules_projects_controls_questionnaires_choice_checkbox_ascx.__initialized = true;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.Choices.ExtendCheckBoxList __BuildControlExtendCheckBoxList1()
        {
            global::Privetec.Web.Controls.Choices.ExtendCheckBoxList @__ctrl;
            @__ctrl = new global::Privetec.Web.Controls.Choices.ExtendCheckBoxList();
            this.ExtendCheckBoxList1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ExtendCheckBoxList1";
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_questionnaires_choice_checkbox_ascx __ctrl)
        {
            global::Privetec.Web.Controls.Choices.ExtendCheckBoxList @__ctrl1 = this.__BuildControlExtendCheckBoxList1();
            // The list is added as the sole child, with no trailing literal after it.
            global::System.Web.UI.IParserAccessor __parser = ((global::System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(@__ctrl1);
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
