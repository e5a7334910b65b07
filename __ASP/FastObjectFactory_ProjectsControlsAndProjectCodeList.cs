/*
 * Creates the project module's user controls and builds the control tree of the project code list.
 * FastObjectFactory_app_web_v1yz1cmj holds one private static method per control, each returning a
 * new instance, and its private constructor keeps the class from being instantiated.
 * modules_projects_controls_projectcodelist_ascx extends Modules_Projects_Controls_ProjectCodeList
 * and sets its virtual path when constructed. In FrameworkInitialize it assembles a menu panel, a
 * filter box, a filter button and a project list box inside table markup, wiring the button click
 * and the list's selection change to base class handlers.
 */
namespace __ASP {
    using System;
    
    
    internal class FastObjectFactory_app_web_v1yz1cmj {
        
        /// <summary>
        /// Private and empty, so the class serves only as a holder for its static creation methods.
        /// </summary>
        private FastObjectFactory_app_web_v1yz1cmj() {
        }
        
        /// <summary>
        /// Each creation method takes no arguments and returns the new control typed as object.
        /// </summary>
        private static object Create_ASP_modules_projects_controls_projectcodelist_ascx() {
            return new ASP.modules_projects_controls_projectcodelist_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_followupshiftfromcallcenter_ascx() {
            return new ASP.modules_projects_controls_followupshiftfromcallcenter_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_exporteventsheetoption_ascx() {
            return new ASP.modules_projects_controls_exporteventsheetoption_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_productdetail_ascx() {
            return new ASP.modules_projects_controls_productdetail_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_followupshift_ascx() {
            return new ASP.modules_projects_controls_followupshift_ascx();
        }
        
        /// <summary>
        /// Returns a new control of the ASP type named after the document toolbox, using only its
        /// parameterless constructor, like the other methods.
        /// </summary>
        private static object Create_ASP_modules_projects_controls_toolboxdocumentmanagenet_ascx() {
            return new ASP.modules_projects_controls_toolboxdocumentmanagenet_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_medicalstructdetail_ascx() {
            return new ASP.modules_projects_controls_medicalstructdetail_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_geographicalsectoredit_ascx() {
            return new ASP.modules_projects_controls_geographicalsectoredit_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_projectactor_ascx() {
            return new ASP.modules_projects_controls_projectactor_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_eventsheetlist_ascx() {
            return new ASP.modules_projects_controls_eventsheetlist_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_quotasheaderlist_ascx() {
            return new ASP.modules_projects_controls_quotasheaderlist_ascx();
        }
        
        private static object Create_ASP_modules_projects_controls_projectinterveninglist_ascx() {
            return new ASP.modules_projects_controls_projectinterveninglist_ascx();
        }
    }
}

namespace ASP {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Web.Profile;
    using Anthem;
    using Modules.Projects.Controls;


    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_projectcodelist_ascx : Modules_Projects_Controls_ProjectCodeList {
        /// <summary>
        /// A static flag shared by all instances; the constructor sets it the first time one is
        /// created, and nothing else in this class reads it.
        /// </summary>
        private static bool @__initialized;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_projectcodelist_ascx() {
            // Ties the control to its .ascx markup path, relative to the application root.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProjectCodeList.ascx";
            // Only the first construction in the application domain changes the flag; later
            // constructions skip the block.
            if ((modules_projects_controls_projectcodelist_ascx.@__initialized == false)) {
                modules_projects_controls_projectcodelist_ascx.@__initialized = true;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            // The skin ID is set before ApplyStyleSheetSkin so the theme's PnlMenu skin is
            // applied; the height and width set afterwards override any values from the skin.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(23D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(185D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));

            // Panel content is added through IParserAccessor, and here it is only a line-break
            // literal.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFindRef() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFindRef = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFindRef";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(165D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            // Wires the click to ImgBtnFilter1_Click of the base class.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox @__BuildControllstProject() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.lstProject = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "lstProject";
            // AutoCallBack makes a selection change call back to the server at once, which raises
            // lstProject_SelectedIndexChanged.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(392D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(185D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.lstProject_SelectedIndexChanged);
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_projects_controls_projectcodelist_ascx @__ctrl) {
            global::Anthem.Panel @__ctrl1 = this.@__BuildControlPnlMenu();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n    <tr>\r\n        <td" +
                    " style=\"height:25px\" valign=\"middle\">\r\n        "));
            global::AnthemExtensions.FilterTextBox @__ctrl2 = this.@__BuildControlTxtFindRef();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 20px; height: 20px\" valign=\"mi" +
                    "ddle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl3 = this.@__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>     \r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"2\" style=\"hei" +
                    "ght:392px\" valign=\"top\">\r\n        "));
            global::Anthem.ListBox @__ctrl4 = this.@__BuildControllstProject();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("      \r\n        </td>\r\n    </tr>\r\n</table> "));
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialization runs first, and then the child controls are built, so they exist
            // before the later page lifecycle stages.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
