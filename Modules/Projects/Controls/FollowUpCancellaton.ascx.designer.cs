namespace Modules.Projects.Controls {
    public partial class Modules_Projects_Controls_FollowUpCancellaton {
        protected global::System.Web.UI.WebControls.Panel PnlNewEvent;
        protected global::System.Web.UI.WebControls.Panel PanelEditMenu;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected global::System.Web.UI.WebControls.Panel Pnl1;
        protected global::System.Web.UI.WebControls.Label LblPatient;
        protected global::System.Web.UI.WebControls.Label LblDataPatient;
        protected global::System.Web.UI.WebControls.Label LblComment;
        protected global::System.Web.UI.WebControls.TextBox TxtComment;
        protected global::System.Web.UI.WebControls.RequiredFieldValidator Val1;
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        protected global::System.Web.UI.WebControls.Label LblDetail;
    }
}
