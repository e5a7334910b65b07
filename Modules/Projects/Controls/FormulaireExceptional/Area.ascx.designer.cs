namespace Modules.Projects.Controls.FormulaireExceptional {
    
    
    /// <summary>
    /// Modules_Projects_Controls_FormulaireExceptional_Area Class.
    /// </summary>
    public partial class Modules_Projects_Controls_FormulaireExceptional_Area : global::System.Web.UI.UserControl {
        
        /// <summary>
        /// PH_Area Control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.PlaceHolder PH_Area;
    }
}
