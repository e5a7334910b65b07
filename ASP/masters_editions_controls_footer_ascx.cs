namespace ASP {
    /// <summary>
    /// Control class for ~/Masters/Editions/Controls/Footer.ascx, in the form of the other compiled controls: the Editions masters
    /// name this type, and no markup or code for it was shipped. The footer does not depend on the
    /// module, so it is the Parameters footer.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_editions_controls_footer_ascx : global::ASP.masters_parameters_controls_footer_ascx {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_editions_controls_footer_ascx() {
            this.AppRelativeVirtualPath = "~/Masters/Editions/Controls/Footer.ascx";
        }
    }
}
