/*
 * Builds the UserEdit.ascx control tree, which is made of two sibling panels. PnlNewUser holds a
 * toolbar of image buttons, a table of user fields and a red message panel. PnlNewProfile starts
 * hidden and is absolutely positioned over the first panel; it holds a save and cancel toolbar and
 * a required label box. The constructor reads the markup's string resource once into static
 * fields, and FrameworkInitialize passes it on before the tree is built. Each builder creates one
 * control, assigns the base-class field of the same name, applies the style sheet skin, sets
 * layout and wires base-class handlers, then returns the control to its parent builder to be
 * appended between literals in rendered order.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using Modules.Users.Controls;
    using AnthemExtensions;
    using skmMenu;
    
    
    /// <summary>
    /// Generated from UserEdit.ascx. The markup sets each control's properties and the base class
    /// holds the fields and handlers, so changes belong in the markup or the base class, not in
    /// this file.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_controls_useredit_ascx : Modules.Users.Controls.Modules_Users_Controls_UserEdit {
        
        /// <summary>
        /// Set once per AppDomain by the first constructor run. The check-then-set is not locked,
        /// so concurrent first constructions may each read the resource; the last write wins and
        /// all reads yield the same content.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the string resource of the parsed markup. It is shared by every instance and
        /// passed to SetStringResourcePointer in FrameworkInitialize, so it must be filled before
        /// the first control tree is built.
        /// </summary>
        private static object @__stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_controls_useredit_ascx() {
            // The virtual path sets where relative URLs and resources resolve from. It must match
            // where the markup file lives.
            this.AppRelativeVirtualPath = "~/Modules/Users/Controls/UserEdit.ascx";
            // The static guard means ReadStringResource runs only once for all instances, not on
            // every request.
            if ((global::ASP.modules_users_controls_useredit_ascx.@__initialized == false)) {
                global::ASP.modules_users_controls_useredit_ascx.@__stringResource = this.ReadStringResource();
                // The flag is set only after the read returns. If ReadStringResource throws, the
                // flag stays false and the next construction reads again instead of keeping an
                // empty resource.
                global::ASP.modules_users_controls_useredit_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the first button of PanelEditMenu. Each image button builder in this class, the
        /// two profile buttons included, creates the button, assigns its field, sets SkinID,
        /// applies the skin, sets the ID and wires Click in that order. The delete builder is the
        /// only one that also sets Visible, between the ID and the handler. Any property set after
        /// the skin call takes precedence over the skin.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnDebut() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            // The field is assigned before any property is set. If the base class has no matching
            // field, the build fails.
            ImgBtnDebut = @__ctrl;
            // The SkinID picks the skin entry in the page theme. It is set before
            // ApplyStyleSheetSkin so that entry is the one applied. Each image button below
            // follows the same SkinID-then-apply order.
            @__ctrl.SkinID = "ImgBtnDebut";
            // The skin applies before the ID and the handler are set. Any property set after this
            // line overrides the skin value.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID is what ControlToValidate and FindControl look up. The unique ID built from
            // it names the posted image coordinates that raise Click, so it must stay the same on
            // every request.
            @__ctrl.ID = "ImgBtnDebut";
            // The click handler lives in the base class Modules_Users_Controls_UserEdit. Renaming
            // it there breaks this wiring at build.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Second toolbar button. Its field, ID and handler say PrevPage while its skin says
        /// ImgBtnPagePrés, so renaming the skin touches only this SkinID string and not the base
        /// class.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrevPage() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnPrevPage = @__ctrl;
            // The skin name must match the theme's skin file exactly, including the accented
            // character. Otherwise no skin is applied.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Third toolbar button. One name, ImgBtnPrés, serves as field, SkinID, ID and handler
        /// prefix, so the accented name has to match in the base class, in the theme's skin file
        /// and here. The ID also appears in the rendered name and id attributes.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrés() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fourth toolbar button, where the SkinID, the ID and the field all read ImgBtnSuiv.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSuiv() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fifth toolbar button, placed between ImgBtnSuiv and ImgBtnFin in the tree. As with the
        /// previous-page button, its SkinID is not the same text as its ID.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNextPage() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnNextPage = @__ctrl;
            // The mixed case must match the skin file, since skin IDs are compared as written.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sixth and last navigation button. In PanelEditMenu it is followed by a literal with
        /// three non-breaking spaces that sets the navigation group apart from the action buttons.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnFin() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// First of the five action buttons. It is the only toolbar button that changes Visible in
        /// its builder.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnDelete() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnDelete = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_delete";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDelete";
            // Hidden at build time, so delete cannot be clicked until code-behind shows it. A
            // hidden ImageButton does not render, and its click is not raised from a post.
            @__ctrl.Visible = false;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDelete_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Second action button, left visible, with the ImgBtn_mn_reset skin. Its Click goes to
        /// ImgBtnRasPass_Click in the base class.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnRasPass() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnRasPass = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_reset";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnRasPass";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnRasPass_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Third action button, with the ImgBtn_mn_new skin, wired to ImgBtnNew_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNew() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnNew = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_new";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNew";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNew_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            // Save keeps CausesValidation at its default of true, so the page validates every
            // validator in the default group before ImgBtnSave_Click runs. While PnlNewProfile is
            // hidden, RequiredFieldValidator3 is not visible, and a validator that is not visible
            // is skipped and counts as valid.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            // Cancel also keeps CausesValidation at true, so a click runs server validation as
            // well. An empty TxtUsername marks the page invalid, but the Click event is still
            // raised and the handler decides whether to go on.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the toolbar of PnlNewUser. Children are appended in rendered order: the six
        /// navigation buttons, the non-breaking-space spacer, then ImgBtnDelete, ImgBtnRasPass,
        /// ImgBtnNew, ImgBtnSave and ImgBtnCancel. The whitespace literals between them render in
        /// HTML as single spaces, which keep the buttons apart.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPanelEditMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            // The toolbar is fixed at 320 by 20 pixels. More buttons would wrap or overflow, since
            // no scrolling is set.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl1 = this.@__BuildControlImgBtnDebut();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl2 = this.@__BuildControlImgBtnPrevPage();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl2);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl3 = this.@__BuildControlImgBtnPrés();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl3);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl4 = this.@__BuildControlImgBtnSuiv();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl4);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl5 = this.@__BuildControlImgBtnNextPage();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl5);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl6 = this.@__BuildControlImgBtnFin();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl6);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("                \r\n        &nbsp; &nbsp; &nbsp;\r\n        "));
            
            // The hidden delete button is still added to the tree, so it keeps its position, its
            // ID and its view state. Code-behind can show it on a later request without rebuilding
            // anything.
            System.Web.UI.WebControls.ImageButton @__ctrl7 = this.@__BuildControlImgBtnDelete();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl7);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl8 = this.@__BuildControlImgBtnRasPass();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl8);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl9 = this.@__BuildControlImgBtnNew();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl9);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl10 = this.@__BuildControlImgBtnSave();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl10);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl11 = this.@__BuildControlImgBtnCancel();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl11);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     "));
            return @__ctrl;
        }
        
        /// <summary>
        /// The field labels in this panel carry fixed text, so unlike LblDetail they do not change
        /// with the request culture. The Text set here is what renders unless code-behind assigns
        /// another value.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblUserName() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblUserName = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblUserName";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "UserName";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtUsername() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            // TxtUsername is made read-only below. A read-only TextBox also ignores the posted
            // value on postback and keeps the Text held in view state, so only code-behind changes
            // what this box holds.
            TxtUsername = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtUsername";
            // MaxLength only limits typing in the browser. A posted value can be longer, so
            // storage limits must be enforced on the server.
            @__ctrl.MaxLength = 20;
            // The user name box is read-only, so the browser does not let the user edit it. This
            // validator therefore only fails when code-behind leaves the box empty.
            @__ctrl.ReadOnly = true;
            // An inline position:static keeps the box in normal flow inside the table. The same
            // attribute is set on the IP and comment boxes.
            @__ctrl.Attributes.Add("Style", "position: static");
            // All fields in the table share the 180px width so they line up in a single column.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// The validator is appended right after TxtUsername in the same table cell, so any text it
        /// renders appears beside the box. The red asterisk before the box is plain markup and
        /// shows whether or not validation fails.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRfvalidTxtUsername() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            RfvalidTxtUsername = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RfvalidTxtUsername";
            // Matched by ID within the same naming container, so this string must follow any
            // rename of TxtUsername.
            @__ctrl.ControlToValidate = "TxtUsername";
            // With client script off, an empty user name is only caught on the server. The
            // handlers must check Page.IsValid, or this validator blocks nothing.
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblLanguage() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblLanguage = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLanguage";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "language";
            return @__ctrl;
        }
        
        /// <summary>
        /// No items are declared for DrpLangue, so it is empty until code-behind fills it. With no
        /// AutoPostBack set, a new selection only reaches the server with the next postback, raised
        /// by a button or by DrpProfile.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpLangue() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            DrpLangue = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpLangue";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblTheme() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblTheme = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTheme";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Théme";
            return @__ctrl;
        }
        
        /// <summary>
        /// DrpTheme is built like DrpLangue, with the same skin, a 180px width, no items and no
        /// handler. Its selected value is read by whichever handler runs on the next postback.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpTheme() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            DrpTheme = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpTheme";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblProfile() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblProfile = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProfile";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Profile";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpProfile() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            DrpProfile = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpProfile";
            // AutoPostBack posts the form whenever the selection changes, which raises
            // DrpProfile_SelectedIndexChanged. The other drop-downs only post with a button.
            @__ctrl.AutoPostBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            // The change is found by comparing the posted value with the items and selection
            // restored from view state. The items must therefore already exist from an earlier
            // request for this handler to fire.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpProfile_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// No line break follows this label in the markup, unlike the other field labels.
        /// DrpConfident is therefore placed inline after it in the 200px cell and wraps to the next
        /// line only when both do not fit.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblConfident() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblConfident = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConfident";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Niveau confidentiel";
            return @__ctrl;
        }
        
        /// <summary>
        /// DrpConfident has no items or handler here. Code-behind has to fill it before it renders,
        /// and its selection can only be read on a postback after those items are in view state.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpConfident() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            DrpConfident = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpConfident";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblActivity() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblActivity = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblActivity";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Etat ";
            return @__ctrl;
        }
        
        /// <summary>
        /// Last drop-down in the table. Its cell is 200px wide like the DrpConfident cell, and its
        /// value also reaches the server only with a postback raised by another control.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpActivity() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            DrpActivity = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpActivity";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Bold is set to false for LblIP and LblComment, overriding any bold from the skin. These
        /// two labels render lighter than the bold labels above them.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblIP() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblIP = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblIP";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "IP";
            return @__ctrl;
        }
        
        /// <summary>
        /// Unlike TxtUsername, this box is editable and has no validator, so the page accepts an
        /// empty IP. The MaxLength of 20 only limits typing in the browser.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtIP() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            TxtIP = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtIP";
            @__ctrl.MaxLength = 20;
            @__ctrl.Attributes.Add("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblComment() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Commentaire";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtComment() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            TxtComment = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            // The comment box accepts up to 250 typed characters in the browser. The same 250
            // limit applies to the profile label box.
            @__ctrl.MaxLength = 250;
            @__ctrl.Attributes.Add("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// An Anthem label rather than a standard Label. SkinID LblStandard is applied first, then
        /// bold, verdana and the pixel size are set inline. It shares its cell with RbtFollowUp,
        /// with no line break between them.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblFollowUp() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            LblFollowUp = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFollowUp";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            // The font is set in pixels at 11px to match the radio list next to it. These inline
            // values override anything the skin sets for font.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "Accès aux Interventions :";
            return @__ctrl;
        }
        
        /// <summary>
        /// No SkinID is set, so only a default skin for this type can apply. No items, AutoCallBack
        /// or handler are set either, so code-behind supplies the items and reads the chosen one on
        /// a postback raised by another control.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList @__BuildControlRbtFollowUp() {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            RbtFollowUp = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtFollowUp";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            // Items flow left to right with no table.
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            return @__ctrl;
        }
        
        /// <summary>
        /// Holds the user fields as a one-column table with one row per field. From top to bottom:
        /// TxtUsername with its validator, DrpLangue, DrpTheme, DrpProfile, DrpConfident,
        /// DrpActivity, TxtIP, TxtComment, and then LblFollowUp with RbtFollowUp. Each label sits
        /// above its input except in the DrpConfident and follow-up rows.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlTable() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            PnlTable = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlTable";
            // The height is fixed in pixels. The 25px rows of the table inside must fit within it,
            // or scroll bars appear.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(470D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 30px\">\r\n    \r\n    <tr>\r\n        <td  style=\"height:25px\">\r\n            "));
            
            // After this label, a static red asterisk in the markup marks the user name as
            // required. It is text, not part of the validator, so it is always shown.
            System.Web.UI.WebControls.Label @__ctrl1 = this.@__BuildControlLblUserName();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span><br />\r\n            "));
            
            System.Web.UI.WebControls.TextBox @__ctrl2 = this.@__BuildControlTxtUsername();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl2);
            
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl3 = this.@__BuildControlRfvalidTxtUsername();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl3);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       </td>\r\n    </tr>\r\n    <tr>\r\n        <td style=\"height:25px\">\r\n            "));
            
            System.Web.UI.WebControls.Label @__ctrl4 = this.@__BuildControlLblLanguage();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl4);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            
            System.Web.UI.WebControls.DropDownList @__ctrl5 = this.@__BuildControlDrpLangue();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl5);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td style=\"height:25px; width: 160px;\">\r\n        "));
            
            System.Web.UI.WebControls.Label @__ctrl6 = this.@__BuildControlLblTheme();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl6);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            
            System.Web.UI.WebControls.DropDownList @__ctrl7 = this.@__BuildControlDrpTheme();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl7);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td style=\"height:25px\">\r\n            "));
            
            System.Web.UI.WebControls.Label @__ctrl8 = this.@__BuildControlLblProfile();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl8);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            
            System.Web.UI.WebControls.DropDownList @__ctrl9 = this.@__BuildControlDrpProfile();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl9);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n    </tr>\r\n    <tr>\r\n        <td style=\"height:25px; width: 200px;\">\r\n            "));
            
            System.Web.UI.WebControls.Label @__ctrl10 = this.@__BuildControlLblConfident();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl10);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            
            System.Web.UI.WebControls.DropDownList @__ctrl11 = this.@__BuildControlDrpConfident();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl11);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n    </tr>\r\n    <tr>\r\n    <td style=\"height:25px; width: 200px;\">\r\n            "));
            
            System.Web.UI.WebControls.Label @__ctrl12 = this.@__BuildControlLblActivity();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl12);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n             "));
            
            System.Web.UI.WebControls.DropDownList @__ctrl13 = this.@__BuildControlDrpActivity();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl13);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     </td>\r\n    </tr>\r\n    <tr>\r\n           <td style=\"height: 25px\" valign=\"bottom\">\r\n               "));
            
            System.Web.UI.WebControls.Label @__ctrl14 = this.@__BuildControlLblIP();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl14);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n               "));
            
            System.Web.UI.WebControls.TextBox @__ctrl15 = this.@__BuildControlTxtIP();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl15);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n           </td>\r\n       </tr>\r\n    <tr>\r\n        <td  style=\"height:25px\">\r\n            "));
            
            System.Web.UI.WebControls.Label @__ctrl16 = this.@__BuildControlLblComment();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl16);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            
            System.Web.UI.WebControls.TextBox @__ctrl17 = this.@__BuildControlTxtComment();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl17);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td style=\"height: 25px\">\r\n            "));
            
            Anthem.Label @__ctrl18 = this.@__BuildControlLblFollowUp();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl18);
            
            // The radio list sits right after its label in the same cell, without a line break.
            // Horizontal flow layout keeps the items on one line with no table.
            Anthem.RadioButtonList @__ctrl19 = this.@__BuildControlRbtFollowUp();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl19);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n</table>\r\n   "));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            // LblDetail is the message line of the user panel. Its text is read from the Messages
            // resource, and the request's UI culture decides which localized entry is used, unlike
            // the fixed field labels.
            LblDetail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            // Red text with a 270px width. The initial text is the required-field message until
            // code-behind replaces it.
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            // The text comes from the global resource file Messages under the key
            // MsgRequiredField. Convert.ToString gives an empty string if that entry is missing,
            // so no exception is thrown.
            @__ctrl.Text = global::System.Convert.ToString(this.GetGlobalResourceObject("Messages", "MsgRequiredField"), global::System.Globalization.CultureInfo.CurrentCulture);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sits below PnlTable inside PnlNewUser. No height is set, so it grows with the message.
        /// The trailing non-breaking space keeps at least one character in the panel even when
        /// LblDetail is empty.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            // Scroll bars appear only when the content exceeds the box.
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            System.Web.UI.WebControls.Label @__ctrl1 = this.@__BuildControlLblDetail();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n        "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Holds, from top to bottom, PanelEditMenu, PnlTable and PnlDetail. It has no position
        /// style, so it stays in the normal flow of the host page.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlNewUser() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            PnlNewUser = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewUser";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            // Visible by default. This is the user editing surface that the profile panel covers.
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(316D, System.Web.UI.WebControls.UnitType.Pixel);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            System.Web.UI.WebControls.Panel @__ctrl1 = this.@__BuildControlPanelEditMenu();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            
            System.Web.UI.WebControls.Panel @__ctrl2 = this.@__BuildControlPnlTable();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl2);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            System.Web.UI.WebControls.Panel @__ctrl3 = this.@__BuildControlPnlDetail();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl3);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnProfileSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnProfileSave = @__ctrl;
            // This reuses the save skin of the user toolbar. The two buttons look alike and only
            // differ by ID and handler.
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnProfileSave";
            // Clicking validates the whole default group before ImgBtnProfileSave_Click runs.
            // While the overlay is shown, both RequiredFieldValidator3 and RfvalidTxtUsername take
            // part, so an empty user name also leaves Page.IsValid false here.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnProfileSave_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Uses the same cancel skin as ImgBtnCancel. It also validates before
        /// ImgBtnProfileCancel_Click runs, so a blank TxtLabel leaves Page.IsValid false even on
        /// cancel, while the click event is still raised.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnProfileCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            ImgBtnProfileCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnProfileCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnProfileCancel_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Toolbar of the profile overlay, holding only save and cancel. It uses the same PnlMenu
        /// skin and the same 320 by 20 size as PanelEditMenu, so it takes the same place and look
        /// at the top of its panel.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlProfileMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            PnlProfileMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlProfileMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl1 = this.@__BuildControlImgBtnProfileSave();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            System.Web.UI.WebControls.ImageButton @__ctrl2 = this.@__BuildControlImgBtnProfileCancel();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl2);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Not bold, unlike LblLabel below it. It sits alone in the first row of the profile table,
        /// and its fixed text shows unless code-behind replaces it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblTitle() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Title";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblLabel() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Label";
            return @__ctrl;
        }
        
        /// <summary>
        /// Unlike the user text boxes, no inline position style is set here. The box shares one
        /// 297px cell with the red asterisk and RequiredFieldValidator3 that follow it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtLabel() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            TxtLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel";
            @__ctrl.MaxLength = 250;
            // This box is wider than the user fields, at 260px, to fit a label of up to 250
            // characters in the wider profile cell.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(260D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator3() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            // The validator starts hidden because PnlNewProfile is hidden. A validator that is not
            // visible is skipped and counts as valid, so this one can only block a postback while
            // the profile overlay is shown.
            RequiredFieldValidator3 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator3";
            // ControlToValidate is matched by ID inside the same naming container. Renaming
            // TxtLabel without changing this string makes the validator fail at runtime.
            @__ctrl.ControlToValidate = "TxtLabel";
            // Server-side only, like the user name validator. A blank profile label is only
            // rejected when the profile save handler checks validity.
            @__ctrl.EnableClientScript = false;
            // With an empty ErrorMessage, this validator adds no text to a summary. The red
            // asterisk placed beside the box is the only visible marker.
            @__ctrl.ErrorMessage = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Body of the profile overlay, a two-row table. The first row holds LblTitle. The second
        /// row holds, in one 297px cell, LblLabel, a line break, TxtLabel, a static red asterisk
        /// and RequiredFieldValidator3.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnl() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            Pnl = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            // Set to 475px, which is 5px taller than the user field panel at 470px.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(475D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"position: static; height: 102px\">\r\n            <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                "));
            
            System.Web.UI.WebControls.Label @__ctrl1 = this.@__BuildControlLblTitle();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                    "));
            
            System.Web.UI.WebControls.Label @__ctrl2 = this.@__BuildControlLblLabel();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl2);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            System.Web.UI.WebControls.TextBox @__ctrl3 = this.@__BuildControlTxtLabel();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl3);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span>\r\n                    "));
            
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl4 = this.@__BuildControlRequiredFieldValidator3();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl4);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetailProfile() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            LblDetailProfile = @__ctrl;
            // No SkinID is set, so only a default Label skin can apply. The font, size and red
            // color are then set inline, matching the 11px verdana of LblFollowUp.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailProfile";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            // This label is visible, but its panel sits inside PnlNewProfile, which starts hidden,
            // so the label does not render at first.
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            // Ends the label builder. The label's text is empty at build time and is filled by
            // code-behind.
            return @__ctrl;
        }
        
        /// <summary>
        /// Uses the same PnlDetail skin, 320px width and automatic scrolling as PnlDetail, so
        /// profile messages appear in the same style as user messages.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetailProfile() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            PnlDetailProfile = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailProfile";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       "));
            
            System.Web.UI.WebControls.Label @__ctrl1 = this.@__BuildControlLblDetailProfile();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Overlay panel holding, from top to bottom, PnlProfileMenu, Pnl and PnlDetailProfile.
        /// With position absolute, its left and top offsets are measured from the nearest
        /// positioned ancestor in the host page, not from PnlNewUser, which has no position style.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlNewProfile() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            PnlNewProfile = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewProfile";
            // The 450px height matches the height of PnlNewUser.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            // Hidden at build time. While Visible is false the panel renders nothing, so its save
            // and cancel buttons cannot be clicked until code-behind shows the panel.
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            // This inline style overlays the profile panel on the user panel at 3px from the left
            // and 2px from the top. The panel starts hidden, and it only shows when code-behind
            // sets Visible to true.
            @__ctrl.Attributes.Add("style", "z-index: 100; left: 3px; position: absolute; top: 2px");
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            System.Web.UI.WebControls.Panel @__ctrl1 = this.@__BuildControlPnlProfileMenu();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            System.Web.UI.WebControls.Panel @__ctrl2 = this.@__BuildControlPnl();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl2);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   "));
            
            System.Web.UI.WebControls.Panel @__ctrl3 = this.@__BuildControlPnlDetailProfile();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl3);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the two top-level panels as siblings, separated by a newline literal. This control
        /// adds no markup of its own around them.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_users_controls_useredit_ascx @__ctrl) {
            
            System.Web.UI.WebControls.Panel @__ctrl1 = this.@__BuildControlPnlNewUser();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl1);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            
            // PnlNewProfile is appended after PnlNewUser, so it comes later in the HTML. Its
            // z-index of 100 places it above the user panel's content wherever the two overlap.
            System.Web.UI.WebControls.Panel @__ctrl2 = this.@__BuildControlPnlNewProfile();
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(@__ctrl2);
            
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base setup runs first, so the page and theme are known to ApplyStyleSheetSkin in
            // the builders.
            base.FrameworkInitialize();
            // This must run before @__BuildControlTree, because the tree may draw literal text
            // from the string resource. Offset 0 starts at the beginning of the resource.
            SetStringResourcePointer(global::ASP.modules_users_controls_useredit_ascx.@__stringResource, 0);
            // Built after base.FrameworkInitialize, so skin and theme state from the base is
            // already in place when ApplyStyleSheetSkin runs in each builder.
            @__BuildControlTree(this);
        }
    }
}
