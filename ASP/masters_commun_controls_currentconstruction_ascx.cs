namespace ASP {
    using System.Web.UI;

    /// <summary>
    /// Control class for CurrentConstruction.ascx, in the form of the other compiled controls: the
    /// Projects pages name this type, and no markup for it was shipped. It builds the one control
    /// its code-behind declares.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_commun_controls_currentconstruction_ascx : global::Masters.Commun.Controls.Masters_Commun_Controls_CurrentConstruction {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_commun_controls_currentconstruction_ascx() {
            this.AppRelativeVirtualPath = "~/Masters/Commun/Controls/CurrentConstruction.ascx";
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Image @__BuildControlImgConstruction() {
            global::System.Web.UI.WebControls.Image @__ctrl = new global::System.Web.UI.WebControls.Image();
            this.ImgConstruction = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgConstruction";
            @__ctrl.ImageUrl = "~/Images/construction.gif";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(masters_commun_controls_currentconstruction_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.@__BuildControlImgConstruction());
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
