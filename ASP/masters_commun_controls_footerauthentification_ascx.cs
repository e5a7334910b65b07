/*
 * Builds the FooterAuthentification control's content: a div holding one Anthem label for the
 * installation version. FrameworkInitialize runs the base setup, then the tree builder, which
 * calls the label builder and places the label between two markup literals. The label is stored in
 * the code-behind field so the code-behind can fill it.
 */
namespace ASP {
    using System.Web.UI;

    /// <summary>
    /// Control class for FooterAuthentification.ascx, in the form of the other compiled controls:
    /// the masters name this type, and no markup for it was shipped. It builds the one control its
    /// code-behind declares.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_commun_controls_footerauthentification_ascx : global::Masters.Commun.Controls.Masters_Commun_Controls_FooterAuthentification {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_commun_controls_footerauthentification_ascx() {
            this.AppRelativeVirtualPath = "~/Masters/Commun/Controls/FooterAuthentification.ascx";
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblInstallationVersion() {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            // The field is set before any property, so the code-behind reads the same label that
            // goes into the tree.
            this.LblInstallationVersion = @__ctrl;
            // No SkinID is set, so only the theme's default skin for Anthem labels can apply here.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblInstallationVersion";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(masters_commun_controls_footerauthentification_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The opening literal, the label and the closing literal must be added in this order
            // for the label to sit inside the div.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div class=\"Login_TxtStyle11\">"));
            @__parser.AddParsedSubObject(this.@__BuildControlLblInstallationVersion());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</div>\r\n"));
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
