namespace ASP {
    /// <summary>
    /// Control class for ~/Masters/Projects/Controls/Header.ascx, in the form of the other compiled controls: the Projects masters
    /// name this type, and no markup or code for it was shipped. It is the Parameters header
    /// (same toolbox and menu) over the treatments of module "03".
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_projects_controls_header_ascx : global::ASP.masters_parameters_controls_header_ascx {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_projects_controls_header_ascx() {
            this.AppRelativeVirtualPath = "~/Masters/Projects/Controls/Header.ascx";
        }

        protected override string ModuleCode { get { return "03"; } }

        protected override string ModuleHomePage { get { return "DefaultProjects.aspx"; } }
    }
}
