namespace Modules.Commun.Controls
{
	public partial class Modules_Commun_Controls_TraceManagement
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
		protected Anthem.DropDownList DrpTraceNature;
		protected Anthem.RadioButtonList RbtnTable;
		protected skmMenu.Menu MnuTrace;
		protected Anthem.Panel PnlMnuTrace;
		protected Anthem.Panel PnlMenu;
		protected AnthemExtensions.FilterTextBox TxtFilterTraceTypeLabel;
		protected Anthem.ImageButton ImgBtnFilter1;
		protected AnthemExtensions.FilterTextBox TxtFilterTraceDateLabel;
		protected Anthem.ImageButton ImgBtnFilter2;
		protected AnthemExtensions.FilterTextBox TxtFilterTraceValue;
		protected Anthem.ImageButton ImgBtnFilter3;
		protected AnthemExtensions.FilterTextBox TxtFilterProjectLabel;
		protected Anthem.ImageButton ImgBtnFilter4;
		protected AnthemExtensions.FilterTextBox TxtFilterPatientCode;
		protected Anthem.ImageButton ImgBtnFilter5;
		protected AnthemExtensions.FilterTextBox TxtFilterFormLabel;
		protected Anthem.ImageButton ImgBtnFilter6;
		protected AnthemExtensions.FilterTextBox TxtFilterCreatedBy;
		protected Anthem.ImageButton ImgBtnFilter7;
		protected Anthem.Panel PnlFilter;
		protected AnthemExtensions.GridView GVTrace;
	}
}
