namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_FollowUpShift
    {
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected global::System.Web.UI.WebControls.Panel PanelEditMenu;
        protected global::System.Web.UI.WebControls.Label LblActualDate;
        protected global::System.Web.UI.WebControls.Label LblActualDateData;
        protected global::System.Web.UI.WebControls.Label LblShiftingDate;
        protected global::Privetec.Web.Controls.DatePicker DTPShiftingDate;
        protected global::System.Web.UI.WebControls.Label LblComment;
        protected global::System.Web.UI.WebControls.TextBox TxtComment;
        protected global::System.Web.UI.WebControls.CheckBox ChkChiftAll;
        protected global::System.Web.UI.WebControls.Panel Pnl1;
        protected global::System.Web.UI.WebControls.Label LblDetail;
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        protected global::System.Web.UI.WebControls.Panel PnlNewEvent;
    }
}
