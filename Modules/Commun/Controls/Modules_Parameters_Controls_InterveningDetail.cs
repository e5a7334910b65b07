namespace Modules.Commun.Controls {
    
    
    /// <summary>
    ///Modules_Parameters_Controls_InterveningDetail control.
    ///</summary>
    /// <remarks>
    ///Champ généré automatiquement.
    ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
    ///</remarks>
    public partial class Modules_Parameters_Controls_InterveningDetail {
        
        /// <summary>
        ///Contrôle LblTitle.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblTitle;
        
        /// <summary>
        ///Contrôle MnuDetail.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::skmMenu.Menu MnuDetail;
        
        /// <summary>
        ///Contrôle PnlMenu.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Panel PnlMenu;
        
        /// <summary>
        ///Contrôle ImgIntervening.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Image ImgIntervening;
        
        /// <summary>
        ///Contrôle LblInterveningKey.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblInterveningKey;
        
        /// <summary>
        ///Contrôle LblDataInterveningKey.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataInterveningKey;
        
        /// <summary>
        ///Contrôle LblName.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblName;
        
        /// <summary>
        ///Contrôle LblDataName.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataName;
        
        /// <summary>
        ///Contrôle LblFirstName.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblFirstName;
        
        /// <summary>
        ///Contrôle LblDataFirstName.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataFirstName;
        
        /// <summary>
        ///Contrôle LblFunction.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblFunction;
        
        /// <summary>
        ///Contrôle LblDataFunction.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataFunction;
        
        /// <summary>
        ///Contrôle LblSpeciality.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblSpeciality;
        
        /// <summary>
        ///Contrôle LblDataSpeciality.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataSpeciality;
        
        /// <summary>
        ///Contrôle LblType.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblType;
        
        /// <summary>
        ///Contrôle LblDataType.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataType;
        
        /// <summary>
        ///Contrôle LblConfidentInfo.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblConfidentInfo;
        
        /// <summary>
        ///Contrôle LblDataConfidentInfo.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataConfidentInfo;
        
        /// <summary>
        ///Contrôle LblPhone.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblPhone;
        
        /// <summary>
        ///Contrôle LblDataPhone.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataPhone;
        
        /// <summary>
        ///Contrôle LblEmail.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblEmail;
        
        /// <summary>
        ///Contrôle LblDataEmail.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataEmail;
        
        /// <summary>
        ///Contrôle LblCreatedBy.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblCreatedBy;
        
        /// <summary>
        ///Contrôle LblDataCreatedBy.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataCreatedBy;
        
        /// <summary>
        ///Contrôle LblCreatedDate.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblCreatedDate;
        
        /// <summary>
        ///Contrôle LblDataCreatedDate.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataCreatedDate;
        
        /// <summary>
        ///Contrôle LblModifiedBy.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblModifiedBy;
        
        /// <summary>
        ///Contrôle LblDataModifiedBy.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataModifiedBy;
        
        /// <summary>
        ///Contrôle LblModifiedDate.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblModifiedDate;
        
        /// <summary>
        ///Contrôle LblDataModifiedDate.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataModifiedDate;
        
        /// <summary>
        ///Contrôle LblAddress.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblAddress;
        
        /// <summary>
        ///Contrôle LblDataAddress.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDataAddress;
        
        /// <summary>
        ///Contrôle PnlDetail.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Panel PnlDetail;
        
        /// <summary>
        ///Contrôle LblDep.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Label LblDep;
        
        /// <summary>
        ///Contrôle PnlDep.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Panel PnlDep;
        
        /// <summary>
        ///Contrôle TxtMedicalStructFilterCorporateName.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtMedicalStructFilterCorporateName;
        
        /// <summary>
        ///Contrôle ImgBtnMedicalStructFilter1.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnMedicalStructFilter1;
        
        /// <summary>
        ///Contrôle TxtMedicalStructFilterStructType.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtMedicalStructFilterStructType;
        
        /// <summary>
        ///Contrôle ImgBtnMedicalStructFilter2.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnMedicalStructFilter2;
        
        /// <summary>
        ///Contrôle TxtMedicalStructFilterPhone.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtMedicalStructFilterPhone;
        
        /// <summary>
        ///Contrôle ImgBtnMedicalStructFilter3.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnMedicalStructFilter3;
        
        /// <summary>
        ///Contrôle TxtMedicalStructFilterSector.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtMedicalStructFilterSector;
        
        /// <summary>
        ///Contrôle ImgBtnMedicalStructFilter4.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnMedicalStructFilter4;
        
        /// <summary>
        ///Contrôle TxtMedicalStructFilterAddressComplete.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtMedicalStructFilterAddressComplete;
        
        /// <summary>
        ///Contrôle ImgBtnMedicalStructFilter5.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnMedicalStructFilter5;
        
        /// <summary>
        ///Contrôle PnlFilterMedicalStruct.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Panel PnlFilterMedicalStruct;
        
        /// <summary>
        ///Contrôle GVMedicalStruct.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::AnthemExtensions.GridView GVMedicalStruct;
        
        /// <summary>
        ///Contrôle PnlVisibilityWorkPlaces.
        ///</summary>
        /// <remarks>
        ///Champ généré automatiquement.
        ///Pour le modifier, déplacez le champ d&apos;une déclaration de fichier de concepteur vers le fichier code-behind.
        ///</remarks>
        protected global::Anthem.Panel PnlVisibilityWorkPlaces;
    }
}
