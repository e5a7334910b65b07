/*
 * Renders a Choice_MulticriteriaSearch user control whose only child is one
 * ExtendMulticriteriaSearch. The constructor sets the app-relative path and, on the first
 * construction in the process, reads a string resource into a static field. FrameworkInitialize
 * calls the base step, points the instance at that shared resource and builds the tree. Building
 * the tree assigns the search control to the inherited ExtendMulticriteriaSearch1 field so the
 * base class can reach it.
 */
#region Namespaces


using System.Web.UI;
using System.Web.UI.WebControls;

using Resources;

#endregion
namespace ASP
{
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionnaires_choice_multicriteriasearch_ascx : global::Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Choice_MulticriteriaSearch
    {
        /// <summary>
        /// Static, so one flag covers every instance of the class; after the first constructor it
        /// stays true.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Resource value read once and shared by all instances through SetStringResourcePointer.
        /// </summary>
        private static object __stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionnaires_choice_multicriteriasearch_ascx()
        {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Questionnaires/Choice_MulticriteriaSearch.ascx";
            if ((global::ASP.modules_projects_controls_questionnaires_choice_multicriteriasearch_ascx.__initialized == false))
            {
                global::ASP.modules_projects_controls_questionnaires_choice_multicriteriasearch_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_questionnaires_choice_multicriteriasearch_ascx.__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch __BuildControlExtendMulticriteriaSearch1()
        {
            global::Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch @__ctrl;
            @__ctrl = new global::Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch();
            this.ExtendMulticriteriaSearch1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ExtendMulticriteriaSearch1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_questionnaires_choice_multicriteriasearch_ascx __ctrl)
        {
            global::Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch @__ctrl1 = this.__BuildControlExtendMulticriteriaSearch1();
            // The search control is the only child; no literal follows it.
            global::System.Web.UI.IParserAccessor __parser = ((global::System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(@__ctrl1);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize()
        {
            // The base step, the resource pointer, then the tree, in that order.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_questionnaires_choice_multicriteriasearch_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
