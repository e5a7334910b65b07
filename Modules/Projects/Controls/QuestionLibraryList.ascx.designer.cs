namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_QuestionLibraryList
    {
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        protected skmMenu.Menu MQuestionLibrary;
        protected Anthem.Panel PnlMenu;
        protected AnthemExtensions.FilterTextBox TxtFilterQuestionCode;
        protected Anthem.ImageButton ImgBtnFilter0;
        protected AnthemExtensions.FilterTextBox TxtFilterQuestionLabel;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilteResponseTypeLabel;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterProjectLabel;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterRequiredResponseLabel;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVQuestionLibrary;
    }
}
