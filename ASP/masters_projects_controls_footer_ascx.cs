namespace ASP {
    /// <summary>
    /// Control class for ~/Masters/Projects/Controls/Footer.ascx, in the form of the other compiled controls: the Projects masters
    /// name this type, and no markup or code for it was shipped. The footer does not depend on the
    /// module, so it is the Parameters footer.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_projects_controls_footer_ascx : global::ASP.masters_parameters_controls_footer_ascx {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_projects_controls_footer_ascx() {
            this.AppRelativeVirtualPath = "~/Masters/Projects/Controls/Footer.ascx";
        }
    }
}
