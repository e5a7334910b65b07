/*
 * Builds the header control's content: a nested layout table holding one skmMenu menu and nine
 * image buttons, seven Anthem and two standard. FrameworkInitialize runs the base setup, then the
 * tree builder, which calls one builder per control in render order and places each result between
 * fixed markup literals. Each builder stores its control in the matching code-behind field, and
 * each button builder hooks a Click handler from the code-behind, so fields, handlers and theme
 * skin IDs must keep these names. The Administration and Editions header classes derive from this
 * one and inherit the whole tree.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    /// <summary>
    /// Page class for Header.ascx. It derives from the header code-behind and builds the menu and
    /// toolbar buttons declared there.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_parameters_controls_header_ascx : Masters.Parameters.Controls.Masters_Parameters_Controls_Header {

        /// <summary>
        /// The dependency list is built once for the application domain, by the first instance that
        /// runs.
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Stays null until the first constructor run stores the one-entry path array in it.
        /// </summary>
        private static System.Object @__fileDependencies;

        [System.Diagnostics.DebuggerNonUserCode()]
        public masters_parameters_controls_header_ascx() {
            string[] dependencies;
            // Base constructors run first, so the Administration and Editions header subclasses
            // overwrite this path in their own constructors. The static flag and list belong to
            // this class, so whichever header type is created first fills them, and the list
            // always names this Parameters Header.ascx path.
            this.AppRelativeVirtualPath = "~/Masters/Parameters/Controls/Header.ascx";
            if ((ASP.masters_parameters_controls_header_ascx.@__initialized == false)) {
                // The array has exactly one entry, the control's own markup; unlike the Default
                // page's six-entry list, no code-behind file is listed.
                dependencies = new string[1];
                dependencies[0] = "~/Masters/Parameters/Controls/Header.ascx";
                ASP.masters_parameters_controls_header_ascx.@__fileDependencies = dependencies;
                ASP.masters_parameters_controls_header_ascx.@__initialized = true;
            }
        }

        /// <summary>
        /// The menu gets no skin ID, so ApplyStyleSheetSkin uses only the theme's default skin for
        /// skmMenu.Menu.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::skmMenu.Menu @__BuildControlMnuParameters() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            // The field is set before any property, so the code-behind's MnuParameters refers to
            // the very instance that is added to the tree.
            this.MnuParameters = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID is set after ApplyStyleSheetSkin, so a skin cannot change it, and it differs
            // from every other ID in this header.
            @__ctrl.ID = "MnuParameters";
            return @__ctrl;
        }

        /// <summary>
        /// Each button below is built the same way: skin first, then ID, then a Click handler on
        /// the code-behind. A handler must exist for every wiring.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton @__BuildControlImgBtnDoc() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            // The code-behind field ImgBtnDoc must be declared with a type that accepts an
            // Anthem.ImageButton, or this assignment does not compile; the same holds for each
            // button field below.
            this.ImgBtnDoc = @__ctrl;
            // SkinID has to be set before ApplyStyleSheetSkin, because that call picks the
            // stylesheet skin by the SkinID it finds at that moment.
            @__ctrl.SkinID = "ImgBtnDoc";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDoc";
            // Each builder is called once per control instance, so the handler is added once, and
            // a click on the button runs the code-behind's ImgBtnDoc_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDoc_Click);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton @__BuildControlImgBtnEvent() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnEvent = @__ctrl;
            @__ctrl.SkinID = "ImgBtnEvent";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEvent";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEvent_Click);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton @__BuildControlImgBtnTheme() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnTheme = @__ctrl;
            // The skin IDs the nine buttons ask the theme for are ImgBtnDoc, ImgBtnEvent,
            // ImgBtnTheme, ImgBtnMailWhite, ImgBtnOutlook, ImgBtnCalc, ImgBtnAganda, ImgBtnLogout
            // and ImgBtnHome, so a theme that styles these buttons defines skins under these
            // names.
            @__ctrl.SkinID = "ImgBtnTheme";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnTheme";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnTheme_Click);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton @__BuildControlImgBtnMail() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            // The mail button uses the "ImgBtnMailWhite" skin, not a skin named after its ID.
            this.ImgBtnMail = @__ctrl;
            @__ctrl.SkinID = "ImgBtnMailWhite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnMail";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnMail_Click);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton @__BuildControlImgBtnOutlook() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnOutlook = @__ctrl;
            @__ctrl.SkinID = "ImgBtnOutlook";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnOutlook";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnOutlook_Click);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton @__BuildControlImgBtnCalc() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnCalc = @__ctrl;
            @__ctrl.SkinID = "ImgBtnCalc";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCalc";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCalc_Click);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton @__BuildControlImgBtnAganda() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnAganda = @__ctrl;
            // The field, the skin ID and the handler all use the spelling Aganda, so renaming one
            // means renaming the code-behind field, the handler and the theme's skin to match.
            @__ctrl.SkinID = "ImgBtnAganda";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnAganda";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnAganda_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Logout and Home are plain ASP.NET image buttons, not Anthem ones, so their clicks cause
        /// full postbacks instead of callbacks.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnLogout() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            // This field is typed for the standard ImageButton, so the code-behind's ImgBtnLogout
            // cannot be declared as an Anthem button.
            this.ImgBtnLogout = @__ctrl;
            @__ctrl.SkinID = "ImgBtnLogout";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnLogout";
            // The logout button's handler is LgnStatut_LoggingOut, not a method named after the
            // button.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.LgnStatut_LoggingOut);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnHome() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnHome = @__ctrl;
            @__ctrl.SkinID = "ImgBtnHome";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnHome";
            // Subclasses only override ModuleCode and ModuleHomePage, not this wiring, so
            // ImgBtnHome_Click serves the Home button of every derived header.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnHome_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Adds the menu first, then the nine buttons in a fixed order, separated by literal
        /// whitespace. The order here is the order in which they render.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void @__BuildControlTree(masters_parameters_controls_header_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser;
            @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The header cell is fixed at 57px, and the menu takes 90% of the inner row.
            @__parser.AddParsedSubObject(new LiteralControl(@"<table width=""100%"" border=""0"" cellpadding=""0"" cellspacing=""0"" >
<tr>
     
      <td STYLE=""HEIGHT: 57px"">
        <table class=""headerResource11"" width=""100%"" height=""100%"" cellpadding=""0"" cellspacing=""0"" border=""0"">
          <tr>
            <td width=""60%"" class=""headerResource11"" align=""left"" valign=""middle"">
              <table width=""100%"" border=""0"" cellspacing=""0"" cellpadding=""0"">
                <tr> 
                  <td width=""90%"" align=""left"" valign=""middle""  style=""PADDING-LEFT:5px;width: 90%"">
                    "));
            // The menu goes into the 90% cell ahead of the button cell, so it renders on the left
            // and the buttons on the right.
            skmMenu.Menu @__ctrl1 = this.@__BuildControlMnuParameters();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new LiteralControl(@"                
                  </td>
                  <td width=""10%"" align=""right"" class=""ImageStyle1"" valign=""top"" nowrap >
                    <table border=""0"" align=""left"" cellpadding=""0"" cellspacing=""0"">
                      <tr>
                        <td align=""center"" valign=""middle"">
                          "));
            // All nine buttons share one table cell and are separated only by whitespace literals,
            // so they render side by side as Doc, Event, Theme, Mail, Outlook, Calc, Aganda,
            // Logout, Home; moving a pair of build and add calls moves that icon.
            global::Anthem.ImageButton @__ctrl2 = this.@__BuildControlImgBtnDoc();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                        "));
            global::Anthem.ImageButton @__ctrl8 = this.@__BuildControlImgBtnEvent();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                        "));
            global::Anthem.ImageButton @__ctrl14 = this.@__BuildControlImgBtnTheme();
            @__parser.AddParsedSubObject(@__ctrl14);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                        "));
            global::Anthem.ImageButton @__ctrl20 = this.@__BuildControlImgBtnMail();
            @__parser.AddParsedSubObject(@__ctrl20);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                        "));
            global::Anthem.ImageButton @__ctrl26 = this.@__BuildControlImgBtnOutlook();
            @__parser.AddParsedSubObject(@__ctrl26);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                        "));
            global::Anthem.ImageButton @__ctrl32 = this.@__BuildControlImgBtnCalc();
            @__parser.AddParsedSubObject(@__ctrl32);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                        "));
            global::Anthem.ImageButton @__ctrl38 = this.@__BuildControlImgBtnAganda();
            @__parser.AddParsedSubObject(@__ctrl38);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl44 = this.@__BuildControlImgBtnLogout();
            @__parser.AddParsedSubObject(@__ctrl44);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl50 = this.@__BuildControlImgBtnHome();
            @__parser.AddParsedSubObject(@__ctrl50);
            // The final literal puts a non-breaking space after the Home button and closes the
            // markup opened in the earlier literals, so edits to the opening markup need matching
            // edits here.
            @__parser.AddParsedSubObject(new LiteralControl("&nbsp;\r\n                      </td>\r\n                    </tr>\r\n                  </table>\r\n             </td>\r\n</tr>\r\n<tr> \r\n\r\n</tr>\r\n</table>\r\n\r\n"));
        }

        /// <summary>
        /// The tree must exist before Page_Load, because AddSabierToControls touches every button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(string.Empty, 0);
            this.@__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
