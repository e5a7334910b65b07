namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ProjectList
    {
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label Label1;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        protected skmMenu.Menu MProjects;
        protected Anthem.Panel PnlMenu;
        protected AnthemExtensions.FilterTextBox TxtFilterProjectCode;
        protected Anthem.ImageButton ImgBtnFilter0;
        protected AnthemExtensions.FilterTextBox TxtFilterCreatedDate;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterStatusCode;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterManager;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterFrequencyTiming;
        protected Anthem.ImageButton ImgBtnFilter8;
        protected AnthemExtensions.FilterTextBox TxtFilterProjectLabel;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterProductLabel;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterUnitCapacityLabel;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected AnthemExtensions.FilterTextBox TxtFilterProportioningTypeLabel;
        protected Anthem.ImageButton ImgBtnFilter7;
        protected Anthem.Panel PnllProjectFilter;
        protected AnthemExtensions.GridView GVProjects;
    }
}
