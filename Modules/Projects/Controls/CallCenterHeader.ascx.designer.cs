namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_CallCenterHeader
    {
        protected skmMenu.Menu MnuCallCenterHeader;
        protected Anthem.Panel PnlCallCenterHeader;
        protected Anthem.Label LblProject;
        protected Anthem.DropDownList DrpProject;
        protected Anthem.Label LblDestination;
        protected Anthem.DropDownList DrpDestination;
        protected Anthem.Label LblProduct;
        protected Anthem.Label LblDataProduct;
        protected Anthem.Image ImgProject;
        protected Anthem.Label LblSource;
        protected Anthem.DropDownList DrpSource;
        protected Anthem.Label LblPatient;
        protected Anthem.DropDownList DrpPatient;
        protected Anthem.Label LblStatusLabel;
        protected Anthem.Label LblDataStatusLabel;
        protected Anthem.Panel PnlActionPlan;
    }
}
