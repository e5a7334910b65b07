/*
 * Builds the call-center header and footer user controls. The header fills a vertical skmMenu with
 * one image item for each treatment the current user is not marked DESABLED for. It highlights the
 * treatment named in Session["Numtraitement"], and it wires nine toolbar image buttons to
 * Objects.Commun.Commun.BoiteOutils, each with a fixed keyword. The footer shows the application
 * context, the module and treatment labels, and the user's name and authorization for that same
 * session treatment, then records the user's connection state through BLL.UserManager. The
 * ASP-namespace subclasses create each child control, apply its skin, wire its events and place it
 * in a fixed HTML table built from Profile.Theme and Profile.Culture.
 */
namespace Masters.CallCenter.Controls {
    /// <summary>
    /// Header code-behind. Its protected fields are assigned by the
    /// masters_callcenter_controls_header_ascx subclass during FrameworkInitialize, which runs
    /// before Page_Load, so the handlers here can use them directly.
    /// </summary>
    public class Masters_CallCenter_Controls_Header : global::System.Web.UI.UserControl {
        
        /// <summary>
        /// Vertical image menu, rebuilt by CreateMenuPrincipale only on the first load of the page.
        /// </summary>
        protected global::skmMenu.Menu MnuCallCenter;
        
        protected global::Anthem.ImageButton ImgBtnDoc;
        
        protected global::Anthem.ImageButton ImgBtnEvent;
        
        protected global::Anthem.ImageButton ImgBtnTheme;
        
        protected global::Anthem.ImageButton ImgBtnMail;
        
        protected global::Anthem.ImageButton ImgBtnOutlook;
        
        protected global::Anthem.ImageButton ImgBtnCalc;
        
        protected global::Anthem.ImageButton ImgBtnAganda;
        
        /// <summary>
        /// Logout and Home are plain WebControls ImageButtons, while the other seven toolbar
        /// buttons are Anthem image buttons.
        /// </summary>
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnLogout;
        
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnHome;
        
        /// <summary>
        /// Profile cast to ProfileCommon. Theme and Culture are joined as Theme_Culture to pick the
        /// App_Themes folder for every image path, and Culture is also passed to each BLL lookup.
        /// </summary>
        protected global::ProfileCommon Profile {
            get {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        /// <summary>
        /// AddSabierToControls runs on every request, postbacks included, whereas the tooltips and
        /// the menu are set only on the first load.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {

            AddSabierToControls();

            if ((!(IsPostBack))) {
                InitializeGlobalization();
                CreateMenuPrincipale();
            }
        }

        /// <summary>
        /// Fills the menu from the treatment list fetched with the arguments TreatDistinctTheme and
        /// 04. It keeps one item per treatment whose authorization for the logged-in user is not
        /// DESABLED, and adds items in sorted order, so the menu order follows the sort.
        /// </summary>
        private void CreateMenuPrincipale() {

            // Clearing first stops items from an earlier build from being added twice if this
            // method runs again on the same control.
            this.MnuCallCenter.Items.Clear();
            this.MnuCallCenter.Layout = skmMenu.MenuLayout.Vertical;

            string strImageRef = "";
            string strImageSurvolRef = "";
            string strImageActifRef = "";
            // Request path, checked below so that no item is shown as active on
            // DefaultCallCenter.aspx.
            string strPath = System.Web.HttpContext.Current.Request.Path;

            // The list is stored in Session, sorted with a comparer built from the direction name
            // Ascending and the field name TreatmentCode, and read back from Session. Anything
            // else reading Session["MnuTreatmentList"] therefore sees the sorted order and any
            // ImageMnuUrl changes made in the loop.
            Session["MnuTreatmentList"] = BLL.CommunManager.TreatmentsList("TreatDistinctTheme", "04", this.Profile.Culture, "");
            ((System.Collections.Generic.List<global::Objects.Commun.Treatment>)(Session["MnuTreatmentList"])).Sort(new Objects.Commun.TreatmentCollection(global::System.Web.UI.WebControls.SortDirection.Ascending.ToString(), "TreatmentCode"));

            // Each treatment costs one authorization lookup, and its result overwrites
            // Session["MnuUserAhthorization"]. After the loop, that key holds the authorization of
            // the last treatment in the list.
            foreach (Objects.Commun.Treatment objTreatment in ((System.Collections.Generic.List<global::Objects.Commun.Treatment>)(Session["MnuTreatmentList"]))) {

                Session["MnuUserAhthorization"] = BLL.UserManager.TreatmentAuthorizationsGet("UserTreat", this.Page.User.Identity.Name, objTreatment.TreatmentCode, this.Profile.Culture);
                // Any authorization code other than the exact, case-sensitive string DESABLED
                // shows the item.
                if ((((global::Objects.Users.TreatmentAuthorization)(Session["MnuUserAhthorization"])).AuthorizationCode != "DESABLED")) {
                    strImageRef = objTreatment.ImageMnuUrl;
                    // Suffixes go in before the last dot, so Appel.gif gives Appel_survol.gif here
                    // and Appel_actif.gif on the next line. Both are taken from the image name
                    // before the active swap below, so hovering an active item still shows the
                    // plain hover image.
                    strImageSurvolRef = ((strImageRef.Remove(strImageRef.LastIndexOf("."))) + ("_survol" + (strImageRef.Substring(strImageRef.LastIndexOf("."))))); // nomFichier_survol.Extension
                    strImageActifRef = ((strImageRef.Remove(strImageRef.LastIndexOf("."))) + ("_actif" + (strImageRef.Substring(strImageRef.LastIndexOf(".")))));
                    
                    global::skmMenu.MenuItem MnuItem = new skmMenu.MenuItem();
                    
                    // The item matching Session["Numtraitement"] gets its _actif image, except on
                    // DefaultCallCenter.aspx. Only a name containing .gif is changed by the
                    // Replace; other extensions keep their plain image.
                    if (((objTreatment.TreatmentCode == Session["Numtraitement"].ToString()) && (strPath.Contains("DefaultCallCenter.aspx") == false))) {
                        // This writes into the treatment object held in the session list, so the
                        // changed name stays in Session["MnuTreatmentList"] after this request.
                        objTreatment.ImageMnuUrl = objTreatment.ImageMnuUrl.Replace(".gif", "_actif.gif");
                    }
                    
                    // The item text is raw img markup. src and onmouseout use ImageMnuUrl, which
                    // is the active image for the current treatment, and onmouseover uses the
                    // hover name. With SitePath Site, theme Bleu and culture fr-FR, each path
                    // starts /Site/App_Themes/Bleu_fr-FR/Images/ImgTreatment/ followed by the file
                    // name.
                    MnuItem.Text = "<img src=\'/" +
                        System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" +
                        this.Profile.Theme + "_" + 
                        this.Profile.Culture + "/Images/ImgTreatment/" + 
                        objTreatment.ImageMnuUrl + "\' onmouseover=this.src=\'/" + 
                        System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + 
                        this.Profile.Theme + "_" + 
                        this.Profile.Culture + "/Images/ImgTreatment/" + 
                        strImageSurvolRef + "\' onmouseout=this.src=\'/" + 
                        System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + 
                        this.Profile.Theme + "_" + 
                        this.Profile.Culture + "/Images/ImgTreatment/" + 
                        objTreatment.ImageMnuUrl + "\'>";
                    MnuItem.Width = global::System.Web.UI.WebControls.Unit.Pixel(50);
                    // The link is / plus SitePath plus /Modules/ plus the treatment's own Url, so
                    // with SitePath Site it begins /Site/Modules/.
                    MnuItem.Url = ("/" + (System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString() + ("/Modules/" + objTreatment.Url)));
                    MnuItem.ToolTip = objTreatment.TreatmentLabel;
                    this.MnuCallCenter.Items.Add(MnuItem);
                }
            }
            // Called once, after the loop, with the full item list in place.
            this.MnuCallCenter.DataBind();
        }

        /// <summary>
        /// Sets each toolbar button's tooltip from the strongly typed Users resource class, so the
        /// text follows the current UI culture.
        /// </summary>
        public void InitializeGlobalization() {

            this.ImgBtnDoc.ToolTip = Resources.Users.LblDoc;
            this.ImgBtnEvent.ToolTip = Resources.Users.LblEvent;
            this.ImgBtnOutlook.ToolTip = Resources.Users.LblOutlook;
            this.ImgBtnMail.ToolTip = Resources.Users.User_LblE_Mail;
            this.ImgBtnTheme.ToolTip = Resources.Users.ImgBtnTheme;
            this.ImgBtnCalc.ToolTip = Resources.Users.ImgBtnCalculator;
            this.ImgBtnAganda.ToolTip = Resources.Users.ImgBtnAgenda;
            this.ImgBtnLogout.ToolTip = Resources.Users.ImgBtnLgnStatut;
            this.ImgBtnHome.ToolTip = Resources.Users.ImgBtnHome;
        }

        /// <summary>
        /// Passes all nine toolbar buttons to Objects.Commun.Commun.AddSurvol. Page_Load calls this
        /// on every request, before its first-load-only setup.
        /// </summary>
        private void AddSabierToControls() {

            Objects.Commun.Commun.AddSurvol(this.ImgBtnDoc);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnEvent);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnOutlook);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnCalc);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnAganda);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnTheme);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnMail);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnHome);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnLogout);
        }

        /// <summary>
        /// Each toolbar handler only forwards a fixed keyword to Objects.Commun.Commun.BoiteOutils,
        /// which decides what the action does, so the keyword strings here must match what
        /// BoiteOutils expects.
        /// </summary>
        protected void ImgBtnTheme_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            Objects.Commun.Commun.BoiteOutils("Theme");
        }

        protected void ImgBtnMail_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            //--> On appelle la méthode BoiteOutils pour afficher la boîte à outil Mail
            if (e.X != 0 && e.Y != 0) {
                // Runs only when both click coordinates are non-zero, so a Click raised with X or
                // Y at 0 does nothing here, unlike the other buttons, which act on any click.
                Objects.Commun.Commun.BoiteOutils("Mail");
            }
        }

        /// <summary>
        /// Wired to ImgBtnLogout's Click in the subclass despite its name; it forwards the LogOut
        /// keyword.
        /// </summary>
        protected void LgnStatut_LoggingOut(object sender, System.Web.UI.ImageClickEventArgs e) {

            Objects.Commun.Commun.BoiteOutils("LogOut");
        }
        
        protected void ImgBtnHome_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            Objects.Commun.Commun.BoiteOutils("Home");
        }

        /// <summary>
        /// The Aganda button maps to the Calendrier keyword.
        /// </summary>
        protected void ImgBtnAganda_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            Objects.Commun.Commun.BoiteOutils("Calendrier");
        }

        protected void ImgBtnCalc_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            Objects.Commun.Commun.BoiteOutils("Calculatrice");
        }

        protected void ImgBtnOutlook_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            Objects.Commun.Commun.BoiteOutils("Outlook");
        }

        protected void ImgBtnEvent_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            Objects.Commun.Commun.BoiteOutils("Evenement");
        }

        protected void ImgBtnDoc_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

            Objects.Commun.Commun.BoiteOutils("Document");
        }
    }
}


#pragma warning restore 1591
namespace ASP {
    /// <summary>
    /// Concrete control class for ~/Masters/CallCenter/Controls/Header.ascx. It builds the child
    /// controls and static HTML into the control tree, assigning each protected field of the base
    /// class along the way.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_callcenter_controls_header_ascx : global::Masters.CallCenter.Controls.Masters_CallCenter_Controls_Header {
        
        /// <summary>
        /// Static, so the string resource is read once per application domain by the first instance
        /// and then shared by all later ones.
        /// </summary>
        private static bool @__initialized;
        
        private static object @__stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_callcenter_controls_header_ascx() {
            this.AppRelativeVirtualPath = "~/Masters/CallCenter/Controls/Header.ascx";
            // Only the first constructed instance reads the resource; later instances reuse the
            // cached object.
            if ((global::ASP.masters_callcenter_controls_header_ascx.@__initialized == false)) {
                global::ASP.masters_callcenter_controls_header_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.masters_callcenter_controls_header_ascx.@__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::skmMenu.Menu @__BuildControlMnuCallCenter() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            this.MnuCallCenter = @__ctrl;
            // No SkinID is set, so ApplyStyleSheetSkin uses the default skmMenu skin, if the theme
            // defines one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuCallCenter";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnDoc() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnDoc = @__ctrl;
            // SkinID must be set before ApplyStyleSheetSkin, which picks the named skin from the
            // page's style sheet theme; the ID and Click handler are set afterwards.
            @__ctrl.SkinID = "ImgBtnDoc";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDoc";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnDoc_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnEvent() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnEvent = @__ctrl;
            @__ctrl.SkinID = "ImgBtnEvent";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEvent";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnEvent_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnTheme() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnTheme = @__ctrl;
            @__ctrl.SkinID = "ImgBtnTheme";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnTheme";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnTheme_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnMail() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnMail = @__ctrl;
            // The Mail button uses the ImgBtnMailWhite skin, unlike the others, whose skin ID
            // equals their control ID.
            @__ctrl.SkinID = "ImgBtnMailWhite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnMail";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnMail_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnOutlook() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnOutlook = @__ctrl;
            @__ctrl.SkinID = "ImgBtnOutlook";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnOutlook";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnOutlook_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnCalc() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnCalc = @__ctrl;
            @__ctrl.SkinID = "ImgBtnCalc";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCalc";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnCalc_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnAganda() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnAganda = @__ctrl;
            @__ctrl.SkinID = "ImgBtnAganda";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnAganda";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnAganda_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnLogout() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnLogout = @__ctrl;
            @__ctrl.SkinID = "ImgBtnLogout";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnLogout";
            // The logout Click goes to LgnStatut_LoggingOut, the only handler not named after its
            // button.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.LgnStatut_LoggingOut);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnHome() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnHome = @__ctrl;
            @__ctrl.SkinID = "ImgBtnHome";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnHome";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnHome_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.masters_callcenter_controls_header_ascx @__ctrl) {
            // Children are added in document order, so this sequence fixes the rendered layout.
            // The menu sits in the 845-pixel left cell, then the toolbar buttons are right-aligned
            // in the next cell in the order Doc, Event, Theme, Mail, Outlook, Calc, Aganda,
            // Logout, Home.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // ThemeImageUrl reads Profile while the tree is built, so the background paths hold
            // the theme and culture current at construction and stay fixed for this request.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"<table border=""0"" cellpadding=""0"" cellspacing=""0"" width=""100%"">
    <tr>
        <td>
            <table background=""" + ThemeImageUrl("Theme/Fond_Milieu.jpg") + @"""  border=""0"" cellpadding=""0"" cellspacing=""0"" width=""100%"">
                <tr>
                    <td valign=""top"" width=""845"">
                        "));
            global::skmMenu.Menu @__ctrl1 = this.@__BuildControlMnuCallCenter();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"                    </td>
                    <td align=""right"" background=""" + ThemeImageUrl("Theme/Fond_Milieu.jpg") + @"""  valign=""bottom"">
                        "));
            global::Anthem.ImageButton @__ctrl2 = this.@__BuildControlImgBtnDoc();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        "));
            global::Anthem.ImageButton @__ctrl3 = this.@__BuildControlImgBtnEvent();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        "));
            global::Anthem.ImageButton @__ctrl4 = this.@__BuildControlImgBtnTheme();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        "));
            global::Anthem.ImageButton @__ctrl5 = this.@__BuildControlImgBtnMail();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        "));
            global::Anthem.ImageButton @__ctrl6 = this.@__BuildControlImgBtnOutlook();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        "));
            global::Anthem.ImageButton @__ctrl7 = this.@__BuildControlImgBtnCalc();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        "));
            global::Anthem.ImageButton @__ctrl8 = this.@__BuildControlImgBtnAganda();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl9 = this.@__BuildControlImgBtnLogout();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl10 = this.@__BuildControlImgBtnHome();
            @__parser.AddParsedSubObject(@__ctrl10);
            // The last literal closes both tables and adds an empty second row to the outer one.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"&nbsp;
                    </td>
                </tr>
            </table>
        </td>
    </tr>
    <tr>
    </tr>
</table>
"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Order matters. Base setup runs first, then the cached string resource is attached,
            // then the tree is built, which assigns the control fields that Page_Load later uses.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.masters_callcenter_controls_header_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }

        /// <summary>
        /// Same path rule as the menu images, but directly under /Images/. For example,
        /// Theme/Fond_Milieu.jpg becomes /Site/App_Themes/Bleu_fr-FR/Images/Theme/Fond_Milieu.jpg
        /// for SitePath Site, theme Bleu and culture fr-FR.
        /// </summary>
        private string ThemeImageUrl(string strImage) {
            return "/" + System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" +
                this.Profile.Theme + "_" + this.Profile.Culture + "/Images/" + strImage;
        }
    }
}
#pragma warning restore 1591


namespace Masters.CallCenter.Controls {
    /// <summary>
    /// Footer code-behind. Its three labels are filled on every request from the session treatment
    /// and the logged-in user.
    /// </summary>
    public class Masters_CallCenter_Controls_Footer : global::System.Web.UI.UserControl {

        protected global::Anthem.Label LblInstallationVersion;

        protected global::Anthem.Label LblTraitement;

        protected global::Anthem.Label LblDetailUser;
        
        protected global::ProfileCommon Profile {
            get {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        /// <summary>
        /// Runs on postbacks too, so the labels and the connection update are redone on each
        /// request.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            InitializeFooter();
        }

        /// <summary>
        /// Clears the user and treatment labels first, so when Session["Numtraitement"] is empty
        /// they render blank and only the version label shows text.
        /// </summary>
        private void InitializeFooter() {

            //'*** Initialisation
            this.LblDetailUser.Text = "";
            this.LblTraitement.Text = "";

            // Set before the treatment check, so it shows even without a current treatment.
            this.LblInstallationVersion.Text = Objects.Commun.Commun.GetCurrentAppContext();

            // Everything below needs a current treatment code in the session; an empty code skips
            // the lookups and the connection update.
            if (string.IsNullOrEmpty(Session["Numtraitement"].ToString()) == false) {

                global::Objects.Users.User User = new Objects.Users.User();
                // Looked up by the authenticated identity name. The User local holds the user
                // record, while the identity is read through this.Page.User.
                User = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, this.Profile.Culture);
                //'--> On affiche en bas à droite de la page sur une ligne son login
                string strNomUserEnCours = User.InterveningName;

                //'--> On affiche en bas à droite de la page sur une ligne le nom du module en cours
                string strLibelleModuleEnCours = "";
                // The module label uses the first two characters of the treatment code under
                // reference type MNUMODULE; for code 0401 the key is 04.
                strLibelleModuleEnCours = BLL.CommunManager.ReferencesGetLabel("KeyCode", Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", this.Profile.Culture);

                //'--> On affiche en bas à droite de la page sur une ligne le nom du traitement en cours
                string strLibelleTraitementEnCours = "";
                
                // The treatment label is read under the reference type held in
                // Session["EditionTreat"]. This method resets that key to MNUTREAT below, so
                // whatever it held on entry applies to this request only, unless it is set again.
                strLibelleTraitementEnCours = BLL.CommunManager.ReferencesGetLabel("KeyCode", Session["Numtraitement"].ToString(), Session["EditionTreat"].ToString(), this.Profile.Culture);

                // The default authorization text is the VISU label. Each authorization returned
                // below replaces it, so the last one in the list wins and an empty list leaves
                // VISU.
                string strVisuAutorisationUserEnCours = BLL.CommunManager.ReferencesGetLabel("KeyCode", "VISU", "AUTHORIZATION", this.Profile.Culture);
                global::System.Collections.Generic.List<Objects.Users.TreatmentAuthorization> objTreatmentAuthorizationList = new System.Collections.Generic.List<global::Objects.Users.TreatmentAuthorization>();
                // Queried with the user record's UserName, not the identity name used for the user
                // lookup.
                objTreatmentAuthorizationList = BLL.UserManager.TreatmentAuthorizationList("UserTreat", User.UserName, Session["Numtraitement"].ToString(), this.Profile.Culture);
                foreach (Objects.Users.TreatmentAuthorization objTreatmentAuthorization in objTreatmentAuthorizationList)
                {
                    strVisuAutorisationUserEnCours = objTreatmentAuthorization.AuthorizationLabel;
                }
                
                // A name N and an authorization label L give "N : L " with a trailing space.
                this.LblDetailUser.Text = strNomUserEnCours + " : " + strVisuAutorisationUserEnCours + " ";
                this.LblTraitement.Text = strLibelleModuleEnCours + " : " + strLibelleTraitementEnCours;

                //--> Utiliser pour corriger le nom dans Detail user (Lorsque l'on suprime un traitement)
                Session["EditionTreat"] = "MNUTREAT";

                // The connection record is written only for authenticated requests. An already
                // connected user gets just the last treatment code; a user not yet marked
                // connected also gets the current local time, the REMOTE_ADDR server variable and
                // the connected flag.
                if (this.Page.User.Identity.IsAuthenticated) {
                    if (User.IsConnected) {
                        User.LastTreatmentCode = Session["Numtraitement"].ToString();
                        BLL.UserManager.UsersConnectionUpdate(User);
                    }

                    else {
                        //'--> Maj des différents champs user dans la base de données
                        User.LastLoginDate = System.DateTime.Now;
                        // REMOTE_ADDR is the address of the client connection as the server sees
                        // it.
                        User.LastIP = Request.ServerVariables["REMOTE_ADDR"];
                        User.IsConnected = true;
                        User.LastTreatmentCode = Session["Numtraitement"].ToString();
                        BLL.UserManager.UsersConnectionUpdate(User);
                    }
                }
            }
        }
    }
}


#pragma warning restore 1591
namespace ASP {
    
    
    /// <summary>
    /// Concrete control class for ~/Masters/CallCenter/Controls/Footer.ascx. It creates the three
    /// labels, skins them with LblDetail and places them in a one-row table.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_callcenter_controls_footer_ascx : global::Masters.CallCenter.Controls.Masters_CallCenter_Controls_Footer {

        /// <summary>
        /// Shared by all instances, as in the header class, so the string resource is read once.
        /// </summary>
        private static bool @__initialized;

        private static object @__stringResource;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_callcenter_controls_footer_ascx() {
            this.AppRelativeVirtualPath = "~/Masters/CallCenter/Controls/Footer.ascx";
            if ((global::ASP.masters_callcenter_controls_footer_ascx.@__initialized == false)) {
                global::ASP.masters_callcenter_controls_footer_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.masters_callcenter_controls_footer_ascx.@__initialized = true;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblInstallationVersion() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblInstallationVersion = @__ctrl;
            @__ctrl.SkinID = "LblDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblInstallationVersion";
            // All three labels set AutoUpdateAfterCallBack, so text written by InitializeFooter is
            // also sent back to the browser on Anthem callbacks.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Visible = true;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblTraitement() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblTraitement = @__ctrl;
            @__ctrl.SkinID = "LblDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTraitement";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Visible = true;
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblDetailUser() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDetailUser = @__ctrl;
            @__ctrl.SkinID = "LblDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailUser";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Visible = true;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.masters_callcenter_controls_footer_ascx @__ctrl) {
            // Layout from left to right: installation version, then the treatment label in a
            // 355-pixel right-aligned cell, a 10-pixel spacer, the user detail in a 255-pixel
            // cell, a 7-pixel half-circle image and a final spacer, all on the Login/Bas.gif
            // background.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"<table border=""0"" cellpadding=""0"" cellspacing=""0"" width=""100%"">
    <tr background=""" + ThemeImageUrl("Login/Bas.gif") + @"""  height=""26"">
        <td background=""" + ThemeImageUrl("Login/Bas.gif") + @"""  valign=""middle"">
            <table border=""0"" cellpadding=""0"" cellspacing=""0"" height=""26"" width=""100%"">
                <tr>
                    <td valign=""middle"">
                        "));
            global::Anthem.Label @__ctrl1 = this.@__BuildControlLblInstallationVersion();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    </td>\r\n                    <td valign=\"middle\" class=\"Login_TxtStyle11\" align=\"right\" style=\"width: 355px\">\r\n                        "));
            global::Anthem.Label @__ctrl2 = this.@__BuildControlLblTraitement();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    </td>\r\n                    <td style=\"width: 10px\">\r\n                    </td>\r\n                    <td align=\"right\" class=\"Login_TxtStyle11\" style=\"width: 255px\" valign=\"middle\">\r\n                        "));
            global::Anthem.Label @__ctrl3 = this.@__BuildControlLblDetailUser();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                    </td>
                    <td width=""7"">
                        <img alt="""" height=""26"" src=""" + ThemeImageUrl("Login/Demi_cercle.gif") + @"""  width=""7"" />
                    </td>
                    <td style=""width: 10px"">
                    </td>
                </tr>
            </table>
        </td>
    </tr>
</table>
"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Same order as in the header: base setup, then the string resource, then the tree
            // that assigns the label fields InitializeFooter writes to.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.masters_callcenter_controls_footer_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }

        /// <summary>
        /// Same path rule as the header's ThemeImageUrl; Login/Bas.gif becomes
        /// /Site/App_Themes/Bleu_fr-FR/Images/Login/Bas.gif with the same example settings.
        /// </summary>
        private string ThemeImageUrl(string strImage) {
            return "/" + System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" +
                this.Profile.Theme + "_" + this.Profile.Culture + "/Images/" + strImage;
        }
    }
}
namespace __ASP {
    using System;
    using System.Web;
    using System.IO;
    using System.Web.SessionState;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Holds one static factory method per control class, each returning a new instance through its
    /// parameterless constructor. The private constructor keeps the holder itself from being
    /// instantiated.
    /// </summary>
    internal class FastObjectFactory_app_web_ii051w3s {
        
        private FastObjectFactory_app_web_ii051w3s() {
        }
        
        private static object Create_ASP_masters_callcenter_controls_header_ascx() {
            return new ASP.masters_callcenter_controls_header_ascx();
        }
        
        private static object Create_ASP_masters_callcenter_controls_footer_ascx() {
            return new ASP.masters_callcenter_controls_footer_ascx();
        }
    }
}
