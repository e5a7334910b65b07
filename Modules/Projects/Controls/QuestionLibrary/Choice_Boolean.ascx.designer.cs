namespace Modules.Projects.Controls.QuestionLibrary {
    
    
    public partial class Modules_Projects_Controls_QuestionLibrary_Choice_Boolean {
        
        /// <summary>
        /// ExtendBoolean1 control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Privetec.Web.Controls.Choices.ExtendBoolean ExtendBoolean1;
    }
}
