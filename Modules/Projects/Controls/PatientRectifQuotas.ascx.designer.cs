namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_PatientRectifQuotas
    {
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.Panel PnlMenu;
        protected System.Web.UI.WebControls.Label LblLastPrescriptionQuantity;
        protected System.Web.UI.WebControls.TextBox TxtLastPrescriptionQuantity;
        protected System.Web.UI.WebControls.Label LblTotalPrescriptionQuantity;
        protected System.Web.UI.WebControls.TextBox TxtTotalPrescriptionQuantity;
        protected System.Web.UI.WebControls.Label LblTotalOfferedQuantity;
        protected System.Web.UI.WebControls.TextBox TxtTotalOfferedQuantity;
        protected System.Web.UI.WebControls.Label LblOfferedQuantityOutOfVisite;
        protected System.Web.UI.WebControls.CheckBox chkFlag;
        protected System.Web.UI.WebControls.TextBox TxtOfferedQuantityOutOfVisite;
        protected Anthem.Label LblQcm;
        protected Anthem.DropDownList DrpQcm;
        protected Anthem.Label LblFormStatus;
        protected System.Web.UI.WebControls.Label LblOfferedQuantityOutOfVisiteDate;
        protected Privetec.Web.Controls.DatePicker DTPOfferedQuantityOutOfVisiteDate;
        protected System.Web.UI.WebControls.Label LblComment;
        protected System.Web.UI.WebControls.TextBox TxtComment;
        protected System.Web.UI.WebControls.Panel PnlPatient;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;
        protected System.Web.UI.WebControls.Panel PnlEditPatient;
    }
}
