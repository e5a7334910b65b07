namespace Modules.Editions.Controls {
    
    
    public partial class Modules_Editions_Controls_DetailNbreInclusions {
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
        protected Anthem.Label LblTotalNbV0;
        protected Anthem.Label LblDataTotalNbV0;
        protected Anthem.Panel PnlMenuEditionDetail;
        protected AnthemExtensions.FilterTextBox TxtFilterProject;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterCoordinator;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterEducator;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterPatientInformation;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVEdition;
    }
}
