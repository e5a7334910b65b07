namespace ASP {
    /// <summary>
    /// Control class for ~/Masters/Editions/Controls/Header.ascx, in the form of the other compiled controls: the Editions masters
    /// name this type, and no markup or code for it was shipped. It is the Parameters header
    /// (same toolbox and menu) over the treatments of module "05".
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_editions_controls_header_ascx : global::ASP.masters_parameters_controls_header_ascx {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_editions_controls_header_ascx() {
            this.AppRelativeVirtualPath = "~/Masters/Editions/Controls/Header.ascx";
        }

        protected override string ModuleCode { get { return "05"; } }

        protected override string ModuleHomePage { get { return "DefaultEditions.aspx"; } }
    }
}
