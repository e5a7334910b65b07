namespace Modules.Commun.Controls {
    
    
    /// <summary>
    ///Modules_Parameters_Controls_TreatmentKeyWordList control.
    ///</summary>
    /// <remarks>
    ///Champ généré automatiquement.
    ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
    ///</remarks>
    public partial class Modules_Parameters_Controls_TreatmentKeyWordList {
        
        /// <summary>
        ///Contrôle PnlMenu.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Panel PnlMenu;
        
        /// <summary>
        ///Contrôle TxtFindRef.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFindRef;
        
        /// <summary>
        ///Contrôle ImgBtnFilter1.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter1;
        
        /// <summary>
        ///Contrôle lstRef.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.ListBox lstRef;
    }
}
