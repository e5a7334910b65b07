namespace Modules.Projects.Controls.QuestionLibrary {
    
    
    public partial class Modules_Projects_Controls_QuestionLibrary_Question {
        
        /// <summary>
        /// ChkSelected control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.CheckBox ChkSelected;
        
        /// <summary>
        /// PH_Question control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.PlaceHolder PH_Question;
    }
}
