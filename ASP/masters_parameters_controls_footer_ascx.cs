/*
 * Builds the footer's child controls at run time. FrameworkInitialize passes the control itself to
 * __BuildControlTree, which appends literal table markup and three Anthem labels in the order they
 * render. Each label comes from its own builder method, which also stores it in the matching field
 * of the base class. The static fields record the one markup path the control depends on, and they
 * are filled only once per application domain.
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
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_parameters_controls_footer_ascx : Masters.Parameters.Controls.Masters_Parameters_Controls_Footer {

        /// <summary>
        /// Set by the first constructor call, so later instances reuse the stored dependency array
        /// instead of building it again.
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Holds the one-entry array of virtual paths this control depends on. It is typed as
        /// object and shared by every instance.
        /// </summary>
        private static System.Object @__fileDependencies;

        [System.Diagnostics.DebuggerNonUserCode()]
        public masters_parameters_controls_footer_ascx() {
            string[] dependencies;
            // This path is set on every instance because it is an instance property, while the
            // dependency list below is filled only once.
            this.AppRelativeVirtualPath = "~/Masters/Parameters/Controls/Footer.ascx";
            if ((ASP.masters_parameters_controls_footer_ascx.@__initialized == false)) {
                dependencies = new string[1];
                dependencies[0] = "~/Masters/Parameters/Controls/Footer.ascx";
                ASP.masters_parameters_controls_footer_ascx.@__fileDependencies = dependencies;
                ASP.masters_parameters_controls_footer_ascx.@__initialized = true;
            }
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Label @__BuildControlLblInstallationVersion() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            // The label is stored in the field before it is returned, so the base class's
            // Page_Load can reach it by name.
            this.LblInstallationVersion = @__ctrl;
            @__ctrl.SkinID = "LblDetail";
            // The skin is applied after SkinID is set, because ApplyStyleSheetSkin looks up the
            // skin by that ID in the page's theme.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblInstallationVersion";
            // Lets text that is set during an Anthem callback be re-rendered in the browser after
            // the callback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Visible = true;
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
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

        [System.Diagnostics.DebuggerNonUserCode()]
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

        [System.Diagnostics.DebuggerNonUserCode()]
        private void @__BuildControlTree(masters_parameters_controls_footer_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser;
            @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the one-row table; each label below sits in its own cell. The order of these
            // AddParsedSubObject calls is the order of the rendered HTML, so each label must stay
            // between the literal fragments that open and close its cell.
            @__parser.AddParsedSubObject(new LiteralControl(@"    <table  width=""100%"" cellpadding=""1"" cellspacing=""0"" border=""0"">
        <tr>
        <td align=""right"" class=""app_en_ligne_text"" valign=""middle"" style=""width:300px;left:100px"">
               "));
            global::Anthem.Label @__ctrl1 = this.@__BuildControlLblInstallationVersion();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new LiteralControl(@"
                    </td>
            <td valign=""middle"" class=""Login_TxtStyle11"" align=""right"" style=""width:245px;left:300px"" >
            "));
            global::Anthem.Label @__ctrl4 = this.@__BuildControlLblTraitement();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new LiteralControl(@"
            </td>
            <td style=""width:10px"">
          </td>
            <td align=""right"" class=""Login_TxtStyle11"" style=""width:345px;left:500px"" valign=""middle"" >
             "));
            global::Anthem.Label @__ctrl7 = this.@__BuildControlLblDetailUser();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the last cell, the row and the table that the first literal opened.
            @__parser.AddParsedSubObject(new LiteralControl(@"
         </td>
      </tr>
    </table>
"));
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            // The tree is built here, before Load, because Page_Load writes into the label fields
            // that the builder methods assign.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(string.Empty, 0);
            this.@__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
