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
    /// Modules_Projects_WebUI_ProductCompositions class.
    /// </summary>
    public class Modules_Projects_WebUI_ProductCompositions : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        /// <summary>
        /// ConnexionStatic1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic1;
        
        /// <summary>
        /// WebPartManager1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// ProductCompositionList1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_ProductCompositionList ProductCompositionList1;
        
        /// <summary>
        /// WebPartZone1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        /// <summary>
        /// ProductCompositionDetail1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_ProductCompositionDetail ProductCompositionDetail1;
        
        /// <summary>
        /// WebPartZone2 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;
        
        /// <summary>
        /// Page_Load Event.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) 
        {
			//Numéro du traitement
			Session["Numtraitement"] = Objects.Commun.Commun.COMPOSITIONTREAT;
        }
        
        
        /// <summary>
        /// VerifyRenderingInServerForm method.
        /// </summary>
        public override void VerifyRenderingInServerForm(System.Web.UI.Control control) 
        {
        }
        
        /// <summary>
        /// Profile property.
        /// </summary>
        protected ProfileCommon Profile {
            // The cast assumes the profile provider produces ProfileCommon. Otherwise an
            // InvalidCastException is thrown on access.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            // The cast holds only while the application class for this site is global_asax.
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
