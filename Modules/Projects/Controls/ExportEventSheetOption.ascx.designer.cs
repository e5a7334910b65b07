namespace Modules.Projects.Controls {
    
    
    public partial class Modules_Projects_Controls_ExportEventSheetOption {
        protected global::Anthem.Label LblExportType;
        
        protected global::Anthem.RadioButtonList RbtExportType;
        
        protected global::Anthem.CheckBox ChbJoin;
        
        protected global::Anthem.CheckBox ChkPrintColor;
        
        protected global::Anthem.CheckBox ChkIsEmpty;
        
        protected global::Anthem.CheckBox ChkSaveCopy;
        
        protected global::Anthem.ImageButton ImgBtnValidate;
        
        protected global::Anthem.ImageButton ImgBtnCancel;
    }
}
