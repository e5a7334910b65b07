namespace Modules.Projects.Controls {
    
    
    /// <summary>
    /// Modules_Projects_Controls_QuotasDetailList 的派生类。
    /// </summary>
    /// <remarks>
    /// 自动生成的字段。
    /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
    /// </remarks>
    public partial class Modules_Projects_Controls_QuotasDetailList {
        
        /// <summary>
        /// ImgBtnExport 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnExport;
        
        /// <summary>
        /// ImgBtnDebut 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnDebut;
        
        /// <summary>
        /// ImgBtnPrevPage 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        
        /// <summary>
        /// ImgBtnPrés 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPrés;
        
        /// <summary>
        /// ImgBtnSuiv 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnSuiv;
        
        /// <summary>
        /// ImgBtnNextPage 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnNextPage;
        
        /// <summary>
        /// ImgBtnFin 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFin;
        
        /// <summary>
        /// LblStatus 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Label LblStatus;
        
        /// <summary>
        /// LblSeparator 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Label LblSeparator;
        
        /// <summary>
        /// LblNbrItem 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Label LblNbrItem;
        
        /// <summary>
        /// LblTitle 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Label LblTitle;
        
        /// <summary>
        /// MnuQuotasDetail 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::skmMenu.Menu MnuQuotasDetail;
        
        /// <summary>
        /// PnlQuotasDetail 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Panel PnlQuotasDetail;
        
        /// <summary>
        /// TxtFilterDate 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterDate;
        
        /// <summary>
        /// ImgBtnFilter0 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter0;
        
        /// <summary>
        /// TxtFilterQte 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterQte;
        
        /// <summary>
        /// ImgBtnFilter1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter1;
        
        /// <summary>
        /// TxtFilterBy 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterBy;
        
        /// <summary>
        /// ImgBtnFilter2 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter2;
        
        /// <summary>
        /// TxtFilterWorkPlace 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterWorkPlace;
        
        /// <summary>
        /// ImgBtnFilter3 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnFilter3;
        
        /// <summary>
        /// PnllFilter 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Panel PnllFilter;
        
        /// <summary>
        /// GVQuotasDetail 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.GridView GVQuotasDetail;
        
        /// <summary>
        /// PnllQuotas 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Panel PnllQuotas;
        
        /// <summary>
        /// TxtPatientFilterPatientCode 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtPatientFilterPatientCode;
        
        /// <summary>
        /// ImgBtnPatientFilter0 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPatientFilter0;
        
        /// <summary>
        /// TxtPatientFilterBayedOffred 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtPatientFilterBayedOffred;
        
        /// <summary>
        /// ImgBtnPatientFilter1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPatientFilter1;
        
        /// <summary>
        /// TxtPatientFilterTotalOffred 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtPatientFilterTotalOffred;
        
        /// <summary>
        /// ImgBtnPatientFilter2 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPatientFilter2;
        
        /// <summary>
        /// TxtPatientFilterNeededOffred 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtPatientFilterNeededOffred;
        
        /// <summary>
        /// ImgBtnPatientFilter3 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPatientFilter3;
        
        /// <summary>
        /// TxtPatientFilterNextOffred 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtPatientFilterNextOffred;
        
        /// <summary>
        /// ImgBtnPatientFilter4 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPatientFilter4;
        
        /// <summary>
        /// TxtPatientFilterNextVisiteDate 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.FilterTextBox TxtPatientFilterNextVisiteDate;
        
        /// <summary>
        /// ImgBtnPatientFilter5 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnPatientFilter5;
        
        /// <summary>
        /// PnlFilterPatient 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Panel PnlFilterPatient;
        
        /// <summary>
        /// GVPatient 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::AnthemExtensions.GridView GVPatient;
        
        /// <summary>
        /// PnlVisibilityPatients 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.Panel PnlVisibilityPatients;
        
        /// <summary>
        /// Profile 属性。
        /// </summary>
        protected new ProfileCommon Profile {
            // Typed view of the request's profile. The cast fails when the current context profile
            // is not a ProfileCommon instance.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance 属性。
        /// </summary>
        protected new ASP.global_asax ApplicationInstance {
            // Typed view of the running application instance, cast to the site's global
            // application class. This property hides the inherited member with the same name.
            get {
                // The cast throws InvalidCastException when the application instance is of another
                // type.
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
