/// <summary>
/// Control class for ~/Masters/Administration/Controls/Footer.ascx, in the form of the other compiled controls: the Administration masters
/// name this type, and no markup or code for it was shipped. The footer does not depend on the
/// module, so it is the Parameters footer.
/// </summary>
[System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
public class masters_administration_controls_footer_ascx : global::ASP.masters_parameters_controls_footer_ascx {

    [System.Diagnostics.DebuggerNonUserCodeAttribute()]
    public masters_administration_controls_footer_ascx() {
        this.AppRelativeVirtualPath = "~/Masters/Administration/Controls/Footer.ascx";
    }
}
