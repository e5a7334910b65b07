/*
 * Code-behind for the home master. On the first, non-postback request, it looks up the signed-in
 * user and checks six module codes against that user's profile. Each module without an UPDATE or
 * VISU authorization has its button disabled and its image replaced by a disabled-state image from
 * the user's theme folder. It then sets localized tooltips and attaches hover images to every
 * button. On postback, button state returns from view state and only the Click handlers run. Six
 * module buttons redirect to their module's default page; the logout button records the
 * disconnection, signs the user out, abandons the session and returns to the login page.
 */
namespace Masters.Commun {
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    /// <summary>
    /// Its control fields are assigned by the derived class masters_commun_home_master while it
    /// builds the tree, so they are null until FrameworkInitialize has run.
    /// </summary>
    public class Masters_Commun_Home : System.Web.UI.MasterPage {
        
        /// <summary>
        /// Head1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        /// <summary>
        /// ContentPlaceHolder1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.WebControls.ContentPlaceHolder ContentPlaceHolder1;
        
        /// <summary>
        /// ImgBtnParameters 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnParameters;
        
        /// <summary>
        /// ImgBtnAdministration 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnAdministration;
        
        /// <summary>
        /// ImgBtnProjects 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnProjects;
        
        /// <summary>
        /// ImgBtnCallCenter 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCallCenter;
        
        /// <summary>
        /// ImgBtnEditions 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnEditions;
        
        /// <summary>
        /// ImgBtnInterfaces 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnInterfaces;
        
        /// <summary>
        /// ImgBtnHomeDeconnexion 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::Anthem.ImageButton ImgBtnHomeDeconnexion;
        
        /// <summary>
        /// FooterAuthentification1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::ASP.masters_commun_controls_footerauthentification_ascx FooterAuthentification1;
        
        /// <summary>
        /// form1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Typed view of Context.Profile; the Theme and Culture read from it name the theme folder
        /// used for images and hover effects.
        /// </summary>
        protected new global::ProfileCommon Profile {
            get {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// Hides the base property with the application's global_asax type, cast from
        /// Context.ApplicationInstance.
        /// </summary>
        protected new global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Page_Load 方法
        /// </summary> 
        /// <param name="sender"> 触发该事件的来源 </param>
        /// <param name="e"> 事件参数 </param>
        protected void Page_Load(object sender, System.EventArgs e) {
            // Runs only on the first request; on postback, the Visible, Enabled, ImageUrl and
            // ToolTip values set below come back from view state, so the authorization lookups are
            // not repeated.
            if ((!this.IsPostBack)) {
                ViewModule();
                InitializeGlobalization();
            }
        }       
        
        /// <summary>
        /// 初始化全部信息
        /// </summary> 
        private void InitializeGlobalization() {
            
            //***********************************
            //*** 界面区域
            //**********************************
            //** 菜单按钮
            this.ImgBtnAdministration.ToolTip = Resources.Commun.LblToolTipAdministration;
            // Tooltip texts come from the resource classes, so they follow the current UI culture.
            this.ImgBtnParameters.ToolTip = Resources.Commun.LblToolTipParameter;
            this.ImgBtnProjects.ToolTip = Resources.Commun.LblToolTipProject;
            this.ImgBtnCallCenter.ToolTip = Resources.Commun.LblToolTipCallCenter;
            this.ImgBtnEditions.ToolTip = Resources.Commun.LblToolTipEdition;
            this.ImgBtnInterfaces.ToolTip = Resources.Commun.LblToolTipInterface;
            // The logout tooltip comes from the Users resources rather than Commun.
            this.ImgBtnHomeDeconnexion.ToolTip = Resources.Users.ImgBtnLgnStatut;
           
            // The second argument is the theme folder name: with Theme "Blue" and Culture "FR" it
            // is "Blue_FR", the same folder ViewModule uses for the disabled images.
            Objects.Commun.Commun.AddSurvol(this.ImgBtnAdministration, Profile.Theme + "_" + Profile.Culture);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnParameters, Profile.Theme + "_" + Profile.Culture);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnProjects, Profile.Theme + "_" + Profile.Culture);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnCallCenter, Profile.Theme + "_" + Profile.Culture);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnEditions, Profile.Theme + "_" + Profile.Culture);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnInterfaces, Profile.Theme + "_" + Profile.Culture);
            // The logout button goes through AddSurvolBtn, which takes an extra "ImgLogin"
            // argument, instead of AddSurvol.
            Objects.Commun.Commun.AddSurvolBtn(this.ImgBtnHomeDeconnexion, Profile.Theme + "_" + Profile.Culture, "ImgLogin");
            
        }

        /// <summary>
        /// Returns true only when the profile's authorization code for the module is UPDATE or
        /// VISU; an empty or null code, DESABLED, or any other code gives false.
        /// </summary>
        private bool ISModuleExist(string moduleCode, string profileCode) {
            Objects.Users.TreatmentAuthorization _treatmentAuthorization = new Objects.Users.TreatmentAuthorization();
            // Queries the authorization under the fixed key "UpdateTreatment" for this profile and
            // module code, in the profile's culture.
            _treatmentAuthorization = BLL.UserManager.TreatmentAuthorizationsGet("UpdateTreatment", profileCode, moduleCode, "", Profile.Culture);

            bool _isModuleExist = false;

            if (string.IsNullOrEmpty(_treatmentAuthorization.AuthorizationCode)) {
                _isModuleExist = false;
            }
            else {
                // Equals is case-sensitive, so a code of "visu" matches neither branch and the
                // method returns false.
                if (_treatmentAuthorization.AuthorizationCode.Equals("UPDATE") || _treatmentAuthorization.AuthorizationCode.Equals("VISU")) {
                    _isModuleExist = true;
                }
                else if (_treatmentAuthorization.AuthorizationCode.Equals("DESABLED")) {
                    _isModuleExist = false;
                }
            }

            return _isModuleExist;
        }

        /// <summary>
        /// Looks up the user by the authenticated identity name, then handles module codes "01" to
        /// "06" in turn, leaving each button usable or disabling it.
        /// </summary>
        private void ViewModule() {
            Objects.Users.User _user = new Objects.Users.User();
            // The user record is fetched once, and its ProfileCode is reused for all six checks.
            _user = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

            //*******************************
            //*** Module Parametrage 
            //******************************
            if (ISModuleExist("01", _user.ProfileCode)) {
                // A granted module only sets Visible; Enabled and ImageUrl keep the values the
                // skin gave them.
                this.ImgBtnParameters.Visible = true;
            }
            else {
                // A denied module stays visible but is disabled, so it renders disabled and cannot
                // be used to reach the module.
                this.ImgBtnParameters.Enabled = false;
                // Session["SitePath"] must be set, since ToString on a missing entry throws; with
                // SitePath "App", Theme "Blue" and Culture "FR", the URL is
                // /App/App_Themes/Blue_FR/Images/ImgModule/img_master_parameters_deseabled.gif.
                this.ImgBtnParameters.ImageUrl = ("/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgModule/img_master_parameters_deseabled.gif");
            }

            //******************************
            //*** Module Administration 
            //******************************
            if (ISModuleExist("02", _user.ProfileCode)) {
                this.ImgBtnAdministration.Visible = true;
            }
            else {
                this.ImgBtnAdministration.Enabled = false;
                // Same URL pattern as the parameters button; only the image file name changes per
                // module.
                this.ImgBtnAdministration.ImageUrl = ("/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgModule/img_master_administration_deseabled.gif");
            }
     
            //*************************************
            //*** Module Projects
            //*************************************
            if (ISModuleExist("03", _user.ProfileCode)) {
                this.ImgBtnProjects.Visible = true;
            }
            else {
                this.ImgBtnProjects.Enabled = false;
                this.ImgBtnProjects.ImageUrl = ("/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgModule/img_master_projects_deseabled.gif");
            }

            //*************************************
            //*** Module CallCeter
            //*************************************
            if (ISModuleExist("04", _user.ProfileCode)) {
                this.ImgBtnCallCenter.Visible = true;
            }
            else {
                this.ImgBtnCallCenter.Enabled = false;
                this.ImgBtnCallCenter.ImageUrl = ("/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgModule/img_master_callcenter_deseabled.gif");
            }

            //*************************************
            //*** Module Editions
            //*************************************
            if (ISModuleExist("05", _user.ProfileCode)) {
                this.ImgBtnEditions.Visible = true;
            }
            else {
                this.ImgBtnEditions.Enabled = false;
                this.ImgBtnEditions.ImageUrl = ("/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgModule/img_master_editions_deseabled.gif");
            }

            //*************************************
            //*** Module Interfaces
            //*************************************
            if (ISModuleExist("06", _user.ProfileCode)) {
                this.ImgBtnInterfaces.Visible = true;
            }
            else {
                this.ImgBtnInterfaces.Enabled = false;
                this.ImgBtnInterfaces.ImageUrl = ("/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgModule/img_master_interfaces_deseabled.gif");
            }
        }
        
        /// <summary>
        /// Each module handler redirects to an app-relative default page; Response.Redirect ends
        /// the current request.
        /// </summary>
        protected void ImgBtnAdministration_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Response.Redirect("~/Modules/Commun/WebUI/DefaultAdmin.aspx");
        }
        
        protected void ImgBtnParameters_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Response.Redirect("~/Modules/Commun/WebUI/DefaultParameter.aspx");
        }
        
        protected void ImgBtnProjects_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Response.Redirect("~/Modules/Projects/WebUI/DefaultProjects.aspx");
        }
        
        protected void ImgBtnCallCenter_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // The call center page lives under the Projects module folder, not a folder of its
            // own.
            Response.Redirect("~/Modules/Projects/WebUI/DefaultCallCenter.aspx");
        }
        
        protected void ImgBtnEditions_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Response.Redirect("~/Modules/Editions/WebUI/DefaultEditions.aspx");
        }
        
        protected void ImgBtnInterfaces_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Response.Redirect("~/Modules/Interfaces/WebUI/DefaultInterfaces.aspx");
        }
        
        /// <summary>
        /// 用户登录退出
        /// </summary> 
        /// <param name="sender"> 触发该事件的来源 </param>
        /// <param name="e"> 事件参数 </param>
        protected void ImgBtnHomeDeconnexion_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // The user is looked up through Session["CurrentUser"] rather than the identity name,
            // with the culture fixed to "FR"; the session entry must exist, or ToString throws.
            Objects.Users.User _user = new Objects.Users.User();
            _user = BLL.UserManager.UsersGet("UserName", this.Session["CurrentUser"].ToString(), "FR");
            
            // Only a user still flagged as connected gets a logout date, so a second logout
            // without a new login leaves the stored date unchanged.
            if (_user.IsConnected) {
                _user.LastLogoutDate = System.DateTime.Now;
                _user.IsConnected = false;
                // Persists the logout date and the cleared flag before authentication and session
                // are torn down.
                BLL.UserManager.UsersConnectionUpdate(_user);
            }
             
            // Removes the forms authentication ticket; this and the session abandon both have to
            // happen before Redirect ends the request.
            FormsAuthentication.SignOut();
            this.Session.Abandon();
            // Sends the user to the login page; the abandoned session is released when this
            // request completes.
            Response.Redirect("~/Modules/Users/WebUI/Login.aspx");
        }
    }
}
