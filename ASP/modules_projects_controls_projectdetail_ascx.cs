namespace ASP {

    /// <summary>
    /// Control class for ProjectDetail.ascx, in the form of the other compiled controls:
    /// Projects.aspx and FilingOfProjects.aspx name this type, and no markup for it was shipped.
    /// Its code-behind builds its own controls (ProjectDetail.ascx.designer.cs), so this class only
    /// ties it to its virtual path.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_projectdetail_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ProjectDetail {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_projectdetail_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProjectDetail.ascx";
        }
    }
}
