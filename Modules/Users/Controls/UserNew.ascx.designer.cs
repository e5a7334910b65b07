namespace Modules.Users.Controls
{
    /// <summary>
    /// Controls of UserNew.ascx (built by ASP.modules_users_controls_usernew_ascx), declared for
    /// the code file that names them.
    /// </summary>
    public partial class Modules_Users_Controls_UserNew
    {
        protected System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        protected System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        protected System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        protected System.Web.UI.WebControls.ImageButton ImgBtnFin;
        protected System.Web.UI.WebControls.Label LblInterveningKey;
        protected System.Web.UI.WebControls.TextBox TxtIntervenant;
        protected System.Web.UI.WebControls.ImageButton ImgBtnFind;
        protected System.Web.UI.WebControls.Label LblUserName;
        protected System.Web.UI.WebControls.TextBox TxtUsername;
        protected System.Web.UI.WebControls.RequiredFieldValidator RfvalidTxtUsername;
        protected System.Web.UI.WebControls.Label LblPassword;
        protected System.Web.UI.WebControls.TextBox TxtPassword;
        protected System.Web.UI.WebControls.RequiredFieldValidator RfvalidTxtPassword;
        protected System.Web.UI.WebControls.Label LblConfirmPassword;
        protected System.Web.UI.WebControls.TextBox TxtConfirmPassword;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator2;
        protected System.Web.UI.WebControls.CompareValidator CompareValidator1;
        protected Anthem.Label LblFollowUp;
        protected Anthem.RadioButtonList RbtFollowUp;
        protected System.Web.UI.WebControls.Label LblLanguage;
        protected System.Web.UI.WebControls.DropDownList DrpLangue;
        protected System.Web.UI.WebControls.Label LblTheme;
        protected System.Web.UI.WebControls.DropDownList DrpTheme;
        protected System.Web.UI.WebControls.Label LblProfile;
        protected System.Web.UI.WebControls.DropDownList DrpProfile;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator1;
        protected System.Web.UI.WebControls.Label LblConfident;
        protected System.Web.UI.WebControls.DropDownList DrpConfident;
        protected System.Web.UI.WebControls.Label LblActivity;
        protected System.Web.UI.WebControls.DropDownList DrpActivity;
        protected System.Web.UI.WebControls.Label LblIP;
        protected System.Web.UI.WebControls.TextBox TxtIP;
        protected System.Web.UI.WebControls.Label LblComment;
        protected System.Web.UI.WebControls.TextBox TxtComment;
        protected System.Web.UI.WebControls.Panel PnlTable;
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.Panel PanelEditMenu;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;
        protected System.Web.UI.WebControls.Panel PnlNewUser;
        protected System.Web.UI.WebControls.Label LblTitle;
        protected System.Web.UI.WebControls.Label LblLabel;
        protected System.Web.UI.WebControls.TextBox TxtLabel;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        protected System.Web.UI.WebControls.Panel Pnl;
        protected System.Web.UI.WebControls.ImageButton ImgBtnProfileSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnProfileCancel;
        protected System.Web.UI.WebControls.Panel PnlProfileMenu;
        protected System.Web.UI.WebControls.Label LblDetailProfile;
        protected System.Web.UI.WebControls.Panel PnlDetailProfile;
        protected System.Web.UI.WebControls.Panel PnlNewProfile;
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
    }
}
