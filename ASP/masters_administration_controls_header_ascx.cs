/// <summary>
/// Control class for ~/Masters/Administration/Controls/Header.ascx, in the form of the other compiled controls: the Administration masters
/// name this type, and no markup or code for it was shipped. It is the Parameters header
/// (same toolbox and menu) over the treatments of module "02".
/// </summary>
[System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
public class masters_administration_controls_header_ascx : global::ASP.masters_parameters_controls_header_ascx {

    [System.Diagnostics.DebuggerNonUserCodeAttribute()]
    public masters_administration_controls_header_ascx() {
        this.AppRelativeVirtualPath = "~/Masters/Administration/Controls/Header.ascx";
    }

    protected override string ModuleCode { get { return "02"; } }

    protected override string ModuleHomePage { get { return "DefaultAdmin.aspx"; } }
}
