namespace Modules.Projects.Controls {
    
    
    public partial class Modules_Projects_Controls_ArchivageList {
        
        /// <summary>
        /// MnuProject control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::skmMenu.Menu MnuProject;
        
        /// <summary>
        /// PnlMenuProject control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlMenuProject;
        
        /// <summary>
        /// LblEnClosedProject control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblEnClosedProject;
        
        /// <summary>
        /// LstEnClosedProjecte control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ListBox LstEnClosedProjecte;
        
        /// <summary>
        /// ImgBtnSelectDroite control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnSelectDroite;
        
        /// <summary>
        /// ImgBtnSelectGauche control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnSelectGauche;
        
        /// <summary>
        /// LblArchivedProject control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblArchivedProject;
        
        /// <summary>
        /// LstArchivedProject control.
        /// </summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.ListBox LstArchivedProject;
    }
}
