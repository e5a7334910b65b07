namespace Modules.Projects.WebUI {
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.Compilation;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    /// <summary>
    /// Modules_Projects_WebUI_CallCenterExceptionalView class.
    /// </summary>
    public class Modules_Projects_WebUI_CallCenterExceptionalView : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        /// <summary>
        /// Head1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        /// <summary>
        /// WebPartManager1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// CallCenterExceptionalView1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_CallCenterExceptionalView CallCenterExceptionalView1;
        
        /// <summary>
        /// WebPartZone1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        /// <summary>
        /// PnlParameterEdit control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.Panel PnlParameterEdit;
        
        /// <summary>
        /// form1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        /// <summary>
        /// Page_Load Event.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) 
        {
            // The title is set on every load, postbacks included, and replaces whatever title the
            // head carries.
            this.Page.Title = "CallCenter";
        }
        
        /// <summary>
        /// Profile property.
        /// </summary>
        protected ProfileCommon Profile {
            // The cast assumes the profile provider produces ProfileCommon.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            // The cast holds only while the application class is global_asax.
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }

    /// <summary>
    /// Modules_Projects_WebUI_PatientRectifQuotas class.
    /// </summary>
    public class Modules_Projects_WebUI_PatientRectifQuotas : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        /// <summary>
        /// Head1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        /// <summary>
        /// WebPartManager1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// PatientRectifQuotas1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_PatientRectifQuotas PatientRectifQuotas1;
        
        /// <summary>
        /// WebPartZone1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        /// <summary>
        /// PnlPopUp control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.Panel PnlPopUp;
        
        /// <summary>
        /// form1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Page_Load Event.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
        }
        
        /// <summary>
        /// Profile property.
        /// </summary>
        protected ProfileCommon Profile {
            // The cast assumes the profile provider produces ProfileCommon.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            // The cast holds only while the application class is global_asax.
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }

    /// <summary>
    /// Modules_Projects_WebUI_MedicalStructEdit class.
    /// </summary>
    public class Modules_Projects_WebUI_MedicalStructEdit : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        /// <summary>
        /// WebPartManager1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// MedicalStructEdit1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::ASP.modules_projects_controls_medicalstructedit_ascx MedicalStructEdit1;
        
        /// <summary>
        /// WebPartZone1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        /// <summary>
        /// Pnl control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.Panel Pnl;
        
        /// <summary>
        /// form1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Page_Load Event.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            // The title comes from the Messages resource, so it follows the request's UI culture.
            this.Page.Title = Resources.Messages.PageTitle_LblEditMedicalStruct;
        }
        
        /// <summary>
        /// Profile property.
        /// </summary>
        protected ProfileCommon Profile {
            // The cast assumes the profile provider produces ProfileCommon.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            // The cast holds only while the application class is global_asax.
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }

    /// <summary>
    /// Modules_Projects_WebUI_FollowUpShift class.
    /// </summary>
    public class Modules_Projects_WebUI_FollowUpShift : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        /// <summary>
        /// Head1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        /// <summary>
        /// WebPartManager1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// FollowUpShift1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::ASP.modules_projects_controls_followupshift_ascx FollowUpShift1;
        
        /// <summary>
        /// WebPartZone1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        /// <summary>
        /// PnlParameterEdit control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.Panel PnlParameterEdit;
        
        /// <summary>
        /// form1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Profile property.
        /// </summary>
        protected ProfileCommon Profile {
            // The cast assumes the profile provider produces ProfileCommon.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            // The cast holds only while the application class is global_asax.
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Page_Load Event.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
        }
    }
}
