/*
 * Builds this user control's whole control tree in code rather than from markup. It stacks four
 * panels in order: a menu bar, a hidden detail panel of title and data label pairs, a hidden
 * dependency panel, and a hidden work-places panel that holds a filter row above a sortable grid.
 * Every control passes through Prepare, which sets its skin and ID, and is stored in a protected
 * field so the rest of the class can fill it, show it or read it. Layout comes from literal HTML
 * table fragments added between controls, so the order of the Add calls decides the rendered
 * markup.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Drawing;
using skmMenu;
using Anthem;
using AnthemExtensions;
using System.Web.Services;
using System.Resources;
using System.Data.SqlClient;

namespace Modules.Commun.Controls
{
    public partial class Modules_Parameters_Controls_InterveningDetail : System.Web.UI.UserControl
    {
        /// <summary>
        /// Menu bar controls; like every field below, these stay null until FrameworkInitialize has
        /// run the matching Build method.
        /// </summary>
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;

        /// <summary>
        /// Detail panel controls: each LblX title label is paired with a LblDataX label that holds
        /// the value shown next to it.
        /// </summary>
        protected Anthem.Panel PnlDetail;
        protected Anthem.Image ImgIntervening;
        protected Anthem.Label LblInterveningKey;
        protected Anthem.Label LblDataInterveningKey;
        protected Anthem.Label LblName;
        protected Anthem.Label LblDataName;
        protected Anthem.Label LblFirstName;
        protected Anthem.Label LblDataFirstName;
        protected Anthem.Label LblFunction;
        protected Anthem.Label LblDataFunction;
        protected Anthem.Label LblSpeciality;
        protected Anthem.Label LblDataSpeciality;
        protected Anthem.Label LblType;
        protected Anthem.Label LblDataType;
        protected Anthem.Label LblConfidentInfo;
        protected Anthem.Label LblDataConfidentInfo;
        protected Anthem.Label LblPhone;
        protected Anthem.Label LblDataPhone;
        protected Anthem.Label LblEmail;
        protected Anthem.Label LblDataEmail;
        protected Anthem.Label LblCreatedBy;
        protected Anthem.Label LblDataCreatedBy;
        protected Anthem.Label LblCreatedDate;
        protected Anthem.Label LblDataCreatedDate;
        protected Anthem.Label LblModifiedBy;
        protected Anthem.Label LblDataModifiedBy;
        protected Anthem.Label LblModifiedDate;
        protected Anthem.Label LblDataModifiedDate;
        protected Anthem.Label LblAddress;
        protected Anthem.Label LblDataAddress;

        /// <summary>
        /// Dependency panel and the single label it wraps.
        /// </summary>
        protected Anthem.Panel PnlDep;
        protected Anthem.Label LblDep;

        /// <summary>
        /// Work-places panel: a row of five filter boxes, each followed by its image button, placed
        /// above the grid of medical structures.
        /// </summary>
        protected Anthem.Panel PnlVisibilityWorkPlaces;
        protected Anthem.Panel PnlFilterMedicalStruct;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterCorporateName;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter1;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterStructType;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter2;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterPhone;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter3;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterSector;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter4;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterAddressComplete;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter5;
        protected AnthemExtensions.GridView GVMedicalStruct;

        /// <summary>
        /// Building here means the child controls exist before Init and view state loading, with
        /// the same IDs on every request, so posted values and events reach the same controls each
        /// time.
        /// </summary>
        protected override void FrameworkInitialize()
        {
            // The base call runs first so the control is initialised before children are added to
            // it.
            base.FrameworkInitialize();

            // The panels render in the order they are added, with a line break between each pair.
            Controls.Add(BuildMenuPanel());
            AddHtml(this, "\r\n");
            Controls.Add(BuildDetailPanel());
            AddHtml(this, "\r\n");
            Controls.Add(BuildDependencyPanel());
            AddHtml(this, "\r\n");
            Controls.Add(BuildWorkPlacesPanel());
            AddHtml(this, "\r\n");
        }

        /// <summary>
        /// Sets the skin ID before ApplyStyleSheetSkin so that named skin is applied; a null skinId
        /// keeps the control's default skin. Callers set size, colour and text after this returns,
        /// so those explicit values override anything the skin set.
        /// </summary>
        private T Prepare<T>(T control, string skinId, string id) where T : Control
        {
            if (skinId != null)
                control.SkinID = skinId;
            control.ApplyStyleSheetSkin(this.Page);
            // The fixed ID keeps the control's client and state names stable across requests.
            control.ID = id;
            return control;
        }

        /// <summary>
        /// Static markup is added as a LiteralControl and renders verbatim between the real
        /// controls.
        /// </summary>
        private static void AddHtml(Control parent, string html)
        {
            parent.Controls.Add(new LiteralControl(html));
        }

        /// <summary>
        /// Title labels start with empty text and take the LblDetailTitle skin.
        /// </summary>
        private Anthem.Label CreateTitleLabel(string id)
        {
            Anthem.Label label = Prepare(new Anthem.Label(), "LblDetailTitle", id);
            label.Text = "";
            return label;
        }

        /// <summary>
        /// Data labels take the LblDetailData skin and keep whatever text the skin or later code
        /// gives them.
        /// </summary>
        private Anthem.Label CreateDataLabel(string id)
        {
            return Prepare(new Anthem.Label(), "LblDetailData", id);
        }

        /// <summary>
        /// The width is in pixels. It is sized so that the text cell plus the 20px button cell next
        /// to it roughly matches the grid column below.
        /// </summary>
        private AnthemExtensions.FilterTextBox CreateFilterTextBox(string id, int width)
        {
            AnthemExtensions.FilterTextBox textBox = Prepare(new AnthemExtensions.FilterTextBox(), null, id);
            textBox.Width = Unit.Pixel(width);
            return textBox;
        }

        /// <summary>
        /// All five filter buttons are wired to this same handler, so a change to it affects every
        /// filter column.
        /// </summary>
        private Anthem.ImageButton CreateFilterButton(string id)
        {
            Anthem.ImageButton button = Prepare(new Anthem.ImageButton(), "ImgBtnFilter", id);
            button.Click += ImgBtnMedicalStructFilter1_Click;
            return button;
        }

        /// <summary>
        /// Using the data field as the sort expression means a sort request carries the column's
        /// field name. The header text is also the raw field name.
        /// </summary>
        private static System.Web.UI.WebControls.BoundField CreateColumn(string field, int width)
        {
            System.Web.UI.WebControls.BoundField column = new System.Web.UI.WebControls.BoundField();
            column.DataField = field;
            column.SortExpression = field;
            column.HeaderText = field;
            // A width of 0 or less leaves the column without a fixed width; only CorporateName is
            // built that way.
            if (width > 0)
                column.ItemStyle.Width = Unit.Pixel(width);
            return column;
        }

        /// <summary>
        /// A 982px right-aligned bar with a two-cell table: the title in a 165px cell and the menu
        /// in a 20px cell.
        /// </summary>
        private Anthem.Panel BuildMenuPanel()
        {
            PnlMenu = Prepare(new Anthem.Panel(), "PnlMenu", "PnlMenu");
            PnlMenu.Height = Unit.Pixel(25);
            PnlMenu.HorizontalAlign = HorizontalAlign.Right;
            PnlMenu.Width = Unit.Pixel(982);

            LblTitle = Prepare(new Anthem.Label(), "LblStandard", "LblTitle");
            LblTitle.ForeColor = System.Drawing.Color.White;
            LblTitle.Font.Bold = true;
            LblTitle.Text = "";

            MnuDetail = Prepare(new skmMenu.Menu(), null, "MnuDetail");
            // Menu clicks go to MnuDetail_MenuItemClick.
            MnuDetail.MenuItemClick += MnuDetail_MenuItemClick;

            AddHtml(PnlMenu, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n<tr>\r\n<td align=\"right\" style=\"width: 165px; height: 15px\">\r\n");
            PnlMenu.Controls.Add(LblTitle);
            AddHtml(PnlMenu, "\r\n</td>\r\n<td align=\"right\" style=\"width: 20px; height: 15px\">\r\n");
            PnlMenu.Controls.Add(MnuDetail);
            AddHtml(PnlMenu, "\r\n</td>\r\n</tr>\r\n</table>\r\n");
            return PnlMenu;
        }

        /// <summary>
        /// Hidden until shown from code. The first table has five top-aligned cells: the photo at
        /// 75px, then three title and data pairs at 225px, then three pairs each in three cells at
        /// 220px. A second full-width table holds the address.
        /// </summary>
        private Anthem.Panel BuildDetailPanel()
        {
            PnlDetail = Prepare(new Anthem.Panel(), null, "PnlDetail");
            PnlDetail.Visible = false;
            PnlDetail.Height = Unit.Pixel(120);
            PnlDetail.HorizontalAlign = HorizontalAlign.Left;
            PnlDetail.Width = Unit.Pixel(982);

            ImgIntervening = Prepare(new Anthem.Image(), null, "ImgIntervening");
            // AutoUpdateAfterCallBack makes Anthem re-render the image after a callback, so a new
            // picture or visibility appears without a full postback.
            ImgIntervening.AutoUpdateAfterCallBack = true;
            ImgIntervening.Attributes["Style"] = "position: static";
            ImgIntervening.Height = Unit.Pixel(70);
            ImgIntervening.Width = Unit.Pixel(60);
            // The image starts hidden as well, so it stays hidden when the panel is first shown
            // unless code turns it on.
            ImgIntervening.Visible = false;

            // Format template for each column cell; {0} receives the cell width in pixels.
            string cellStart = "<td style=\"height: 115px; width: {0}px\" align=\"left\" valign=\"top\">\r\n";

            AddHtml(PnlDetail, "\r\n<table border=\"0\" cellpadding=\"5\" cellspacing=\"0\">\r\n<tr>\r\n" + string.Format(cellStart, 75));
            PnlDetail.Controls.Add(ImgIntervening);
            AddHtml(PnlDetail, "\r\n</td>\r\n" + string.Format(cellStart, 225));

            // Assigning inside the Add call stores each label in its field and places it in one
            // step. Each pair is followed by a line break, so the pairs stack vertically within a
            // cell.
            PnlDetail.Controls.Add(LblInterveningKey = CreateTitleLabel("LblInterveningKey"));
            PnlDetail.Controls.Add(LblDataInterveningKey = CreateDataLabel("LblDataInterveningKey"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblName = CreateTitleLabel("LblName"));
            PnlDetail.Controls.Add(LblDataName = CreateDataLabel("LblDataName"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblFirstName = CreateTitleLabel("LblFirstName"));
            PnlDetail.Controls.Add(LblDataFirstName = CreateDataLabel("LblDataFirstName"));
            AddHtml(PnlDetail, "<br />\r\n</td>\r\n" + string.Format(cellStart, 220));

            PnlDetail.Controls.Add(LblFunction = CreateTitleLabel("LblFunction"));
            PnlDetail.Controls.Add(LblDataFunction = CreateDataLabel("LblDataFunction"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblSpeciality = CreateTitleLabel("LblSpeciality"));
            PnlDetail.Controls.Add(LblDataSpeciality = CreateDataLabel("LblDataSpeciality"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblType = CreateTitleLabel("LblType"));
            PnlDetail.Controls.Add(LblDataType = CreateDataLabel("LblDataType"));
            AddHtml(PnlDetail, "<br />\r\n</td>\r\n" + string.Format(cellStart, 220));

            PnlDetail.Controls.Add(LblConfidentInfo = CreateTitleLabel("LblConfidentInfo"));
            PnlDetail.Controls.Add(LblDataConfidentInfo = CreateDataLabel("LblDataConfidentInfo"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblPhone = CreateTitleLabel("LblPhone"));
            PnlDetail.Controls.Add(LblDataPhone = CreateDataLabel("LblDataPhone"));
            AddHtml(PnlDetail, "<br />\r\n");
            // Unlike the other pairs, a line break sits between the e-mail title and its data
            // label, so the address shows on a line of its own.
            PnlDetail.Controls.Add(LblEmail = CreateTitleLabel("LblEmail"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblDataEmail = CreateDataLabel("LblDataEmail"));
            AddHtml(PnlDetail, "<br />\r\n</td>\r\n" + string.Format(cellStart, 220));

            PnlDetail.Controls.Add(LblCreatedBy = CreateTitleLabel("LblCreatedBy"));
            PnlDetail.Controls.Add(LblDataCreatedBy = CreateDataLabel("LblDataCreatedBy"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblCreatedDate = CreateTitleLabel("LblCreatedDate"));
            PnlDetail.Controls.Add(LblDataCreatedDate = CreateDataLabel("LblDataCreatedDate"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblModifiedBy = CreateTitleLabel("LblModifiedBy"));
            PnlDetail.Controls.Add(LblDataModifiedBy = CreateDataLabel("LblDataModifiedBy"));
            AddHtml(PnlDetail, "<br />\r\n");
            PnlDetail.Controls.Add(LblModifiedDate = CreateTitleLabel("LblModifiedDate"));
            PnlDetail.Controls.Add(LblDataModifiedDate = CreateDataLabel("LblDataModifiedDate"));
            // Closes the five-cell table and opens a single 982px row for the address, which can
            // be longer than the narrow cells allow.
            AddHtml(PnlDetail, "<br />\r\n</td>\r\n</tr>\r\n</table>\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n<tr>\r\n<td style=\"height: 20px; width: 982px\">\r\n");

            PnlDetail.Controls.Add(LblAddress = CreateTitleLabel("LblAddress"));
            PnlDetail.Controls.Add(LblDataAddress = CreateDataLabel("LblDataAddress"));
            AddHtml(PnlDetail, "\r\n</td>\r\n</tr>\r\n</table>\r\n");
            return PnlDetail;
        }

        /// <summary>
        /// Hidden scrollable panel, 135px tall, whose single label is bottom-aligned in a 500px by
        /// 120px cell.
        /// </summary>
        private Anthem.Panel BuildDependencyPanel()
        {
            PnlDep = Prepare(new Anthem.Panel(), null, "PnlDep");
            PnlDep.Visible = false;
            PnlDep.Height = Unit.Pixel(135);
            PnlDep.HorizontalAlign = HorizontalAlign.Left;
            PnlDep.Width = Unit.Pixel(982);
            PnlDep.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;

            LblDep = Prepare(new Anthem.Label(), null, "LblDep");
            // The label re-renders after an Anthem callback, so text set during the callback
            // reaches the page.
            LblDep.AutoUpdateAfterCallBack = true;
            LblDep.Text = "";

            AddHtml(PnlDep, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n<tr>\r\n<td style=\"width: 500px; height: 120px; font-family: Verdana; font-size: 9px\" valign=\"bottom\">\r\n");
            PnlDep.Controls.Add(LblDep);
            AddHtml(PnlDep, "\r\n</td>\r\n</tr>\r\n</table>\r\n");
            return PnlDep;
        }

        /// <summary>
        /// Builds a 1860px filter strip. Its CSS classes include FixedFilter, matching the grid
        /// header's FixedHeader class.
        /// </summary>
        private Anthem.Panel BuildMedicalStructFilterPanel()
        {
            PnlFilterMedicalStruct = Prepare(new Anthem.Panel(), null, "PnlFilterMedicalStruct");
            PnlFilterMedicalStruct.BackColor = System.Drawing.Color.White;
            PnlFilterMedicalStruct.CssClass = "ms-formlabel FixedFilter";
            PnlFilterMedicalStruct.Height = Unit.Pixel(20);
            PnlFilterMedicalStruct.Width = Unit.Pixel(1860);

            // The widths pair with the grid columns: for example, the Phone box is 180, and with
            // the 20px button cell that gives 200, the width of the Phone column. The address box
            // is 830 plus 20, giving 850.
            TxtMedicalStructFilterCorporateName = CreateFilterTextBox("TxtMedicalStructFilterCorporateName", 428);
            ImgBtnMedicalStructFilter1 = CreateFilterButton("ImgBtnMedicalStructFilter1");
            TxtMedicalStructFilterStructType = CreateFilterTextBox("TxtMedicalStructFilterStructType", 140);
            ImgBtnMedicalStructFilter2 = CreateFilterButton("ImgBtnMedicalStructFilter2");
            TxtMedicalStructFilterPhone = CreateFilterTextBox("TxtMedicalStructFilterPhone", 180);
            ImgBtnMedicalStructFilter3 = CreateFilterButton("ImgBtnMedicalStructFilter3");
            TxtMedicalStructFilterSector = CreateFilterTextBox("TxtMedicalStructFilterSector", 180);
            ImgBtnMedicalStructFilter4 = CreateFilterButton("ImgBtnMedicalStructFilter4");
            TxtMedicalStructFilterAddressComplete = CreateFilterTextBox("TxtMedicalStructFilterAddressComplete", 830);
            ImgBtnMedicalStructFilter5 = CreateFilterButton("ImgBtnMedicalStructFilter5");

            // textCell opens a cell of a given width for a text box. buttonCell closes that cell
            // and opens the fixed 20px centred cell for its button.
            string textCell = "\r\n<td style=\"width: {0}px; height: 20px\">\r\n";
            string buttonCell = "\r\n</td>\r\n<td style=\"width: 20px; height: 20px\" valign=\"middle\" align=\"center\">\r\n";

            AddHtml(PnlFilterMedicalStruct, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n<tr>" + string.Format(textCell, 428));
            PnlFilterMedicalStruct.Controls.Add(TxtMedicalStructFilterCorporateName);
            AddHtml(PnlFilterMedicalStruct, buttonCell);
            PnlFilterMedicalStruct.Controls.Add(ImgBtnMedicalStructFilter1);
            AddHtml(PnlFilterMedicalStruct, "\r\n</td>" + string.Format(textCell, 140));
            PnlFilterMedicalStruct.Controls.Add(TxtMedicalStructFilterStructType);
            AddHtml(PnlFilterMedicalStruct, buttonCell);
            PnlFilterMedicalStruct.Controls.Add(ImgBtnMedicalStructFilter2);
            AddHtml(PnlFilterMedicalStruct, "\r\n</td>" + string.Format(textCell, 180));
            PnlFilterMedicalStruct.Controls.Add(TxtMedicalStructFilterPhone);
            AddHtml(PnlFilterMedicalStruct, buttonCell);
            PnlFilterMedicalStruct.Controls.Add(ImgBtnMedicalStructFilter3);
            AddHtml(PnlFilterMedicalStruct, "\r\n</td>" + string.Format(textCell, 180));
            PnlFilterMedicalStruct.Controls.Add(TxtMedicalStructFilterSector);
            AddHtml(PnlFilterMedicalStruct, buttonCell);
            PnlFilterMedicalStruct.Controls.Add(ImgBtnMedicalStructFilter4);
            AddHtml(PnlFilterMedicalStruct, "\r\n</td>" + string.Format(textCell, 830));
            PnlFilterMedicalStruct.Controls.Add(TxtMedicalStructFilterAddressComplete);
            // The last button cell has no width, so it takes whatever space remains in the row.
            AddHtml(PnlFilterMedicalStruct, "\r\n</td>\r\n<td style=\"height: 20px\" valign=\"middle\" align=\"center\">\r\n");
            PnlFilterMedicalStruct.Controls.Add(ImgBtnMedicalStructFilter5);
            AddHtml(PnlFilterMedicalStruct, "\r\n</td>\r\n</tr>\r\n</table>\r\n");
            return PnlFilterMedicalStruct;
        }

        /// <summary>
        /// The grid is 1858px wide, 2px narrower than the filter strip above it.
        /// </summary>
        private AnthemExtensions.GridView BuildMedicalStructGrid()
        {
            GVMedicalStruct = Prepare(new AnthemExtensions.GridView(), null, "GVMedicalStruct");
            GVMedicalStruct.AllowPaging = true;
            // With paging on and the pager hidden, each bind renders at most PageSize rows of the
            // current page and shows no built-in page links.
            GVMedicalStruct.PagerSettings.Visible = false;
            GVMedicalStruct.AllowSorting = true;
            // Each row's DataKeys holds StructCode and CorporateName, so any data bound here must
            // expose both fields.
            GVMedicalStruct.DataKeyNames = new string[] { "StructCode", "CorporateName" };
            GVMedicalStruct.Width = Unit.Pixel(1858);
            // Only the five bound columns added below appear; other fields in the data are not
            // shown.
            GVMedicalStruct.AutoGenerateColumns = false;
            GVMedicalStruct.RowClickEvent = AnthemExtensions.RowClickEvent.DoubleClick;
            GVMedicalStruct.PageSize = 100;
            GVMedicalStruct.HeaderStyle.CssClass = "ms-formlabel FixedHeader";

            GVMedicalStruct.Columns.Add(CreateColumn("CorporateName", 0));
            GVMedicalStruct.Columns.Add(CreateColumn("StructTypeLabel", 158));
            GVMedicalStruct.Columns.Add(CreateColumn("Phone", 200));
            GVMedicalStruct.Columns.Add(CreateColumn("GeographicalSectorLabel", 200));
            GVMedicalStruct.Columns.Add(CreateColumn("AddressComplete", 850));

            // Row binding, sorting and selection go to the handlers named here. Selection arrives
            // as SelectedIndexChanging, before the selected index changes.
            GVMedicalStruct.RowDataBound += GVMedicalStruct_RowDataBound;
            GVMedicalStruct.Sorting += GVMedicalStruct_Sorting;
            GVMedicalStruct.SelectedIndexChanging += GVMedicalStruct_SelectedIndexChanging;
            return GVMedicalStruct;
        }

        /// <summary>
        /// Hidden 982px panel whose literal div is the 135px scrolling viewport around the wide
        /// filter strip and grid. Its onscroll attribute calls the page script setScrollPos2.
        /// </summary>
        private Anthem.Panel BuildWorkPlacesPanel()
        {
            PnlVisibilityWorkPlaces = Prepare(new Anthem.Panel(), null, "PnlVisibilityWorkPlaces");
            PnlVisibilityWorkPlaces.Visible = false;
            PnlVisibilityWorkPlaces.Height = Unit.Pixel(135);
            PnlVisibilityWorkPlaces.Width = Unit.Pixel(982);

            AddHtml(PnlVisibilityWorkPlaces, "\r\n<div id=\"div2\" style=\"overflow: auto; width: 982px; border-top-style: none; border-right-style: none; border-left-style: none; height: 135px; border-bottom-style: none\" onscroll=\"setScrollPos2();\">\r\n");
            // The filter strip is added before the grid, so it renders directly above the grid's
            // header row inside the same scrolling div.
            PnlVisibilityWorkPlaces.Controls.Add(BuildMedicalStructFilterPanel());
            AddHtml(PnlVisibilityWorkPlaces, "\r\n");
            PnlVisibilityWorkPlaces.Controls.Add(BuildMedicalStructGrid());
            AddHtml(PnlVisibilityWorkPlaces, "\r\n</div>\r\n");
            return PnlVisibilityWorkPlaces;
        }
    }
}
