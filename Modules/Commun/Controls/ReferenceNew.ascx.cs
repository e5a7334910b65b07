namespace Modules.Commun.Controls {
    
    
    public partial class Modules_Commun_Controls_ReferenceNew : global::System.Web.UI.UserControl {
    }
}
