/*
 * Builds the multicriteria search choice control under FormulaireExceptional. On initialization it
 * creates one ExtendMulticriteriaSearch, stores it in the inherited ExtendMulticriteriaSearch1
 * field, applies the page skin, connects its command event to the base class handler, and adds it
 * to the control tree followed by a line break.
 */
#pragma warning disable 1591

namespace ASP {
    
    
    /// <summary>
    /// modules_projects_controls_formulaireexceptional_choice_multicriteriasearch_ascx
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_formulaireexceptional_choice_multicriteriasearch_ascx : global::Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Choice_MulticriteriaSearch {
        
        #line default
        #line hidden
        /// <summary>
        /// Shared by all instances; the first constructor call sets it to true, and nothing shown
        /// resets it.
        /// </summary>
        private static bool @__initialized;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_formulaireexceptional_choice_multicriteriasearch_ascx() {
            // Set first thing in the constructor, so any code that reads AppRelativeVirtualPath
            // later in the lifecycle sees the Choice_MulticriteriaSearch path.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/FormulaireExceptional/Choice_MulticriteriaSearch.ascx";
            if ((global::ASP.modules_projects_controls_formulaireexceptional_choice_multicriteriasearch_ascx.@__initialized == false)) {
                global::ASP.modules_projects_controls_formulaireexceptional_choice_multicriteriasearch_ascx.@__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch __BuildControlExtendMulticriteriaSearch1() {
            global::Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch @__ctrl;
            #line 1 "..\..\..\..\Modules\Projects\Controls\FormulaireExceptional\Choice_MulticriteriaSearch.ascx"
            @__ctrl = new global::Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch();
            #line default
            #line hidden
            this.ExtendMulticriteriaSearch1 = @__ctrl;
            #line 1 "..\..\..\..\Modules\Projects\Controls\FormulaireExceptional\Choice_MulticriteriaSearch.ascx"
            // Applies the page's style sheet theme skin, if one exists, before the ID and the
            // event subscription are set.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line default
            #line hidden
            @__ctrl.ID = "ExtendMulticriteriaSearch1";
            // Every command the search control raises reaches the base class's
            // ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand handler; the subscription
            // is made once, when the child is built.
            @__ctrl.ExtendMulticriteriaSearchCommand += new global::System.Web.UI.WebControls.CommandEventHandler(this.ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_formulaireexceptional_choice_multicriteriasearch_ascx __ctrl) {
            global::Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch @__ctrl1 = this.__BuildControlExtendMulticriteriaSearch1();
            #line 1 "..\..\..\..\Modules\Projects\Controls\FormulaireExceptional\Choice_MulticriteriaSearch.ascx"
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(__ctrl));
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__ctrl1);
            // The CR-LF literal is added after the search control, so the rendered markup puts a
            // line break right after it.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Builds the child after the base initialization, so ExtendMulticriteriaSearch1 stays
            // null until this runs.
            this.__BuildControlTree(this);
        }
    }
}
