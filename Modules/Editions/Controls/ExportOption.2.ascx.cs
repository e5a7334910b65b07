/*
 * Declares the Anthem controls used by the export-options control: a label, an export-type radio
 * list, two checkboxes, and validate and cancel image buttons.
 */
namespace Modules.Editions.Controls
{
	using System.Web;

	public partial class Modules_Editions_Controls_ExportOption
	{
        protected Anthem.Label LblExportType;
        protected Anthem.RadioButtonList RbtExportType;
        protected Anthem.CheckBox ChbJoin;
        protected Anthem.CheckBox ChkPrintColor;
        protected Anthem.ImageButton ImgBtnValidate;
        protected Anthem.ImageButton ImgBtnCancel;
	}
}
