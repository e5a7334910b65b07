/*
 * Builds the control's top toolbar and the quotas filter row in code rather than in markup, and
 * supplies the column definitions for the quotas grid. Small factory helpers create image buttons,
 * labels and filter boxes with a theme skin applied before their IDs and handlers are set. AddHtml
 * puts raw table markup between those controls, so each panel's table is well formed only when
 * controls and literals are added in exactly the order written. BuildPnlMenu and
 * BuildPnlQuotasPatientFilter store each control they create in the matching protected field, and
 * the paging, filtering and sorting methods of this class later read and write those fields, such
 * as LblStatus and the quota filter boxes. The Create...Column methods return BoundFields whose
 * pixel widths line up with the filter cells above them.
 */
#region "Using"

using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Drawing;
using Anthem;
using System.Web.Configuration;

#endregion

namespace Modules.Projects.Controls
{
    /// <summary>
    /// Summary description for Modules_Projects_Controls_DataVisibility.
    /// </summary>
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
    {
        #region "Controls"

        /// <summary>
        /// These fields are assigned by the Build methods below, not by markup. Every request must
        /// rebuild the controls with the same IDs, or callback events and view state will not reach
        /// them.
        /// </summary>
        protected Anthem.Panel PnlMenu;
        /// <summary>
        /// The seven toolbar buttons below are created by BuildPnlMenu through CreateImageButton
        /// and are added to the toolbar in the order they are declared here.
        /// </summary>
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        /// <summary>
        /// The grid fill methods, such as FillGVEvents and FillGridViewQuotasPatients, overwrite
        /// this label's text with the current page and page count after each bind.
        /// </summary>
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        /// <summary>
        /// BuildPnlMenu gives this label no text, so it renders empty until other code assigns it.
        /// </summary>
        protected Anthem.Label LblNbrItem;
        /// <summary>
        /// Created by BuildChkByReferencedData, which sets it checked with AutoCallBack on, so each
        /// toggle raises ChkByReferencedData_CheckedChanged through an Anthem callback.
        /// </summary>
        protected Anthem.CheckBox ChkByReferencedData;
        /// <summary>
        /// Created by BuildRbtnMode with the two item values "01" and "02"; SelectedValue returns
        /// one of those strings, never the display text.
        /// </summary>
        protected Anthem.RadioButtonList RbtnMode;
        protected Anthem.Label LblTitle;
        /// <summary>
        /// The menu comes from the skmMenu library and sits in the last, 20px cell of the toolbar
        /// row.
        /// </summary>
        protected skmMenu.Menu MnuVisibility;

        /// <summary>
        /// The panel and the ten quota filter controls below are created by
        /// BuildPnlQuotasPatientFilter, where each text box is followed by its button in the same
        /// table row.
        /// </summary>
        protected Anthem.Panel PnlQuotasPatientFilter;
        /// <summary>
        /// FilterGridViewQuotasPatients compares this box with each quota's DoctorName and copies
        /// its text into the saved QuotasPatientFilter; PositionFilterQuotasPatients writes the
        /// saved value back.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterQuotasDoctorName;
        protected Anthem.ImageButton ImgBtnQuotasPatientFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterQuotasFormLabel;
        protected Anthem.ImageButton ImgBtnQuotasPatientFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterQuotasOfferedQuantityLabel;
        protected Anthem.ImageButton ImgBtnQuotasPatientFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterComment;
        protected Anthem.ImageButton ImgBtnQuotasPatientFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterQuotasFollowUpDateLabel;
        protected Anthem.ImageButton ImgBtnQuotasPatientFilter6;

        // Controls built by the generated class modules_projects_controls_datavisibility_ascx.
        protected AnthemExtensions.FilterTextBox TxttFollowUpFilterModifiedDate;
        /// <summary>
        /// These fields are declared in text box and image button pairs, in the order their filter
        /// rows list them.
        /// </summary>
        protected Anthem.ImageButton ImgBtnFollowUpFilter10;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterSourceInformation;
        protected Anthem.ImageButton ImgBtnFollowUpFilter6;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterInitialSourceInformation;
        protected Anthem.ImageButton ImgBtnFollowUpFilter11;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterRetardNumber;
        protected Anthem.ImageButton ImgBtnFollowUpFilter8;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterEchantillon;
        protected Anthem.ImageButton ImgBtnFollowUpFilter5;
        protected Anthem.Panel PnllFilterFollowUp;
        /// <summary>
        /// Like the other GridView fields, this grid is an AnthemExtensions.GridView, so setting
        /// UpdateAfterCallBack makes Anthem re-render it after a callback.
        /// </summary>
        protected AnthemExtensions.GridView GVFollows;
        /// <summary>
        /// FillGridViewSectors binds this grid from Session["GeographicalSectorList"], and
        /// GVGeographicalSectors_Sorting sorts that list in place before rebinding.
        /// </summary>
        protected AnthemExtensions.GridView GVGeographicalSectors;
        protected Anthem.Panel PnlVisibilitySectors;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterPatientCode;
        protected Anthem.ImageButton ImgBtnPatientFilter0;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterName;
        protected Anthem.ImageButton ImgBtnPatientFilter1;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterFirstName;
        protected Anthem.ImageButton ImgBtnPatientFilter2;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterBeginTreatementDateLabel;
        protected Anthem.ImageButton ImgBtnPatientFilter3;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterInscriptionDateLabel;
        protected Anthem.ImageButton ImgBtnPatientFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterStatusLabel;
        protected Anthem.ImageButton ImgBtnFilter16;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterBirthDate;
        protected Anthem.ImageButton ImgBtnPatientFilter5;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterSexLabel;
        protected Anthem.ImageButton ImgBtnPatientFilter6;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterFamilySituationLabel;
        protected Anthem.ImageButton ImgBtnPatientFilter7;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterConfidentialData;
        protected Anthem.ImageButton ImgBtnPatientFilter8;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterAddressComplete;
        protected Anthem.ImageButton ImgBtnPatientFilter9;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterBreakFlag;
        protected Anthem.ImageButton ImgBtnPatientFilter10;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterBreakDate;
        protected Anthem.ImageButton ImgBtnPatientFilter11;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterBreakSubject;
        protected Anthem.ImageButton ImgBtnPatientFilter12;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterStopFlag;
        protected Anthem.ImageButton ImgBtnPatientFilter13;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterStopDate;
        protected Anthem.ImageButton ImgBtnPatientFilter14;
        protected AnthemExtensions.FilterTextBox TxtPatientFilterStopSubject;
        protected Anthem.ImageButton ImgBtnPatientFilter15;
        protected AnthemExtensions.FilterTextBox TxtFilterEndOfProgrammFlagLabel;
        protected Anthem.ImageButton ImgBtnFilter18;
        protected AnthemExtensions.FilterTextBox TxtFilterDateEndOfProgramm;
        protected Anthem.ImageButton ImgBtnFilter17;
        protected Anthem.Panel PnlVisibilityFollowUps;
        /// <summary>
        /// FilterGVEvents checks this box with IsEqualsDate against EventDateLabel, while the other
        /// event boxes go through IsEquals.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtEventFilterEventDate;
        protected Anthem.ImageButton ImgBtnEventFilter0;
        protected AnthemExtensions.FilterTextBox TxtEventFilterEventLabel;
        protected Anthem.ImageButton ImgBtnEventFilter1;
        protected AnthemExtensions.FilterTextBox TxtEventFilterCallingActorLabel;
        protected Anthem.ImageButton ImgBtnEventFilter2;
        protected AnthemExtensions.FilterTextBox TxtEventFilterConcerningActorLabel;
        protected Anthem.ImageButton ImgBtnEventFilter3;
        protected AnthemExtensions.FilterTextBox TxtEventFilterCategoryLabel;
        protected Anthem.ImageButton ImgBtnEventFilter4;
        protected AnthemExtensions.FilterTextBox TxtEventFilterEventModeLabel;
        protected Anthem.ImageButton ImgBtnEventFilter5;
        protected AnthemExtensions.FilterTextBox TxtEventFilterComment;
        protected Anthem.ImageButton ImgBtnEventFilter6;
        protected Anthem.Panel PnllFilterEvents;
        /// <summary>
        /// FillGVEvents binds this grid from Session["VisibilityEventList"], which FilterGVEvents
        /// replaces with the filtered list.
        /// </summary>
        protected AnthemExtensions.GridView GVEvents;
        protected Anthem.Panel PnlVisibilityEvents;
        /// <summary>
        /// FillDep writes HTML into this label: a heading, then one line per dependent treatment,
        /// with the indent and colour set by depth.
        /// </summary>
        protected Anthem.Label LblDep;
        protected Anthem.Panel PnlDep;
        protected AnthemExtensions.FilterTextBox TxtFilterPriseEnChargeDoctorName;
        protected Anthem.ImageButton ImgBtnPriseEnChargeFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterPriseEnChargeStructName;
        protected Anthem.ImageButton ImgBtnPriseEnChargeFilter2;
        /// <summary>
        /// FillGridViewPriseEnCharge binds this grid from Session["PatientResponsibilitieList"],
        /// which FilterGridViewPriseEnCharge reloads and then narrows.
        /// </summary>
        protected AnthemExtensions.GridView GVPriseEnCharge;
        protected Anthem.Panel PnlPriseEnCharge;
        protected Anthem.Label LblFormDetail1;
        protected Anthem.Label LblFormDetail2;
        protected Anthem.Label LblFormDetail3;
        protected Anthem.Panel PnlFormDetail;
        protected AnthemExtensions.GridView GVPatient;
        protected Anthem.Panel PnlVisibilityPatients;
        protected Anthem.Label LblDetail1;
        protected Anthem.Label LblDetail2;
        protected Anthem.Label LblDetail3;
        protected Anthem.Label LblDetail4;
        protected Anthem.Label LblDetail5;
        protected Anthem.Panel PnlDetailPatient;
        protected AnthemExtensions.FilterTextBox TxtFormFilterFormCode;
        protected Anthem.ImageButton ImgBtnFormFilter1;
        protected AnthemExtensions.FilterTextBox TxtFormFilterFormLabel;
        protected Anthem.ImageButton ImgBtnFormFilter2;
        protected AnthemExtensions.FilterTextBox TxtFormFilterReducedLabel;
        protected Anthem.ImageButton ImgBtnFormFilter3;
        protected Anthem.Panel PnlFilterForms;
        /// <summary>
        /// GVForms_Sorting sorts Session["VisibilityFormHeaderList"] in place and then rebinds this
        /// grid through FillGridViewForms.
        /// </summary>
        protected AnthemExtensions.GridView GVForms;
        protected Anthem.Panel PnlVisibilityForms;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterDate;
        protected Anthem.ImageButton ImgBtnFollowUpFilter1;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterLabel;
        protected Anthem.ImageButton ImgBtnFollowUpFilter2;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterDestinationInformation;
        protected Anthem.ImageButton ImgBtnFollowUpFilter3;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterPatientCode;
        protected Anthem.ImageButton ImgBtnFollowUpFilter9;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterPatientInformation;
        protected Anthem.ImageButton ImgBtnFollowUpFilter4;
        protected AnthemExtensions.FilterTextBox TxtFollowUpFilterStatus;
        protected Anthem.ImageButton ImgBtnFollowUpFilter12;
        protected Anthem.Panel PnlVisibilityIntervenings;
        protected Anthem.Panel PnlFilterIntervening;
        protected AnthemExtensions.FilterTextBox TxtFilterName;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterFirstName;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterSpeciality;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterPhone;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterType;
        protected Anthem.ImageButton ImgBtnFilter7;
        protected AnthemExtensions.FilterTextBox TxtFilterConfidentInfo;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected AnthemExtensions.FilterTextBox TxtFilterAddress;
        protected Anthem.ImageButton ImgBtnFilter8;
        protected AnthemExtensions.GridView GVIntervening;
        protected Anthem.Panel PnlVisibilityWorkPlaces;
        protected Anthem.Panel PnlFilterMedicalStruct;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterCorporateName;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter1;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterStructType;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter2;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterPhone;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter3;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterAddressComplete;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter4;
        protected AnthemExtensions.FilterTextBox TxtMedicalStructFilterSector;
        protected Anthem.ImageButton ImgBtnMedicalStructFilter5;
        protected AnthemExtensions.GridView GVMedicalStruct;
        protected Anthem.Panel PnlSectorFilter;
        /// <summary>
        /// The label, IMS and ETMS sector boxes are stored in Session["GeographicalSectorFilter"]
        /// by FilterGridViewSectors and put back by PositionFilterSectors.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterSectorLabel;
        protected Anthem.ImageButton ImgBtnSectorFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterSectorIMS;
        protected Anthem.ImageButton ImgBtnSectorFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterSectorETMS;
        protected Anthem.ImageButton ImgBtnSectorFilter3;
        protected Anthem.Panel PnlVisibilityQuotasPatients;
        protected Anthem.Panel PnlFilterPatient;
        protected Anthem.Panel Panel1;
        /// <summary>
        /// FilterGridViewPriseEnCharge checks the doctor, structure, sector, educator and
        /// coordinator boxes with IsEquals, and the begin and end date boxes with IsEqualsDate.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterPriseEnChargeGeographicalSectorLabel;
        protected Anthem.ImageButton ImgBtnPriseEnChargeFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterPriseEnChargeEducatorName;
        protected Anthem.ImageButton ImgBtnPriseEnChargeFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterPriseEnChargeCoordinatorName;
        protected Anthem.ImageButton ImgBtnPriseEnChargeFilter5;
        protected AnthemExtensions.FilterTextBox TxtPriseEnChargeFilterBeginDate;
        protected Anthem.ImageButton ImgBtnPriseEnChargeFilter6;
        protected AnthemExtensions.FilterTextBox TxtPriseEnChargeFilterEndDate;
        protected Anthem.ImageButton ImgBtnPriseEnChargeFilter7;
        /// <summary>
        /// FillGridViewQuotasPatients binds this grid from Session["QuotasPatientList"]; its column
        /// widths come from the Create...Column methods at the end of this class.
        /// </summary>
        protected AnthemExtensions.GridView GVQuotasPatients;


        /// <summary>
        /// The explicit cast runs on every access and throws InvalidCastException if
        /// Context.Profile is not a ProfileCommon; the row-binding and list-loading methods read
        /// Theme and Culture through it.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }

        #endregion

        #region "Layout helpers"

        /// <summary>
        /// Each literal can open markup that a later literal closes. Adding controls in any other
        /// order breaks the table structure.
        /// </summary>
        private static void AddHtml(Control parent, string html)
        {
            // A LiteralControl renders its text without HTML encoding, so the strings passed here
            // go to the browser exactly as written.
            parent.Controls.Add(new LiteralControl(html));
        }

        /// <summary>
        /// SkinID must be set before ApplyStyleSheetSkin, or the skin is never applied. Properties
        /// set after this call override the skin's values. The ID must stay fixed so the Click
        /// event can be routed back on callback.
        /// </summary>
        private Anthem.ImageButton CreateImageButton(string id, string skinId, ImageClickEventHandler onClick)
        {
            // Each call returns a new button; the caller decides where it goes by adding it to a
            // parent's Controls collection.
            Anthem.ImageButton button = new Anthem.ImageButton();
            // The skin ID must match a theme entry exactly as written, including accents and
            // capitals such as "ImgBtnPagePrés" and "ImgBtnPAgeSuiv".
            button.SkinID = skinId;
            button.ApplyStyleSheetSkin(Page);
            button.ID = id;
            // The quota filter buttons all pass the same handler, so one method serves several
            // buttons; the toolbar buttons each pass their own.
            button.Click += onClick;
            return button;
        }

        /// <summary>
        /// The font size and white colour are set after the "LblStandard" skin is applied, so they
        /// override it. AutoUpdateAfterCallBack makes Anthem re-render the label after each
        /// callback, so paging text refreshes without a full postback.
        /// </summary>
        private Anthem.Label CreateToolbarLabel(string id)
        {
            // Used for LblStatus, LblSeparator and LblNbrItem only; LblTitle is built by hand with
            // bold text, the skin's own font size and no update flag.
            Anthem.Label label = new Anthem.Label();
            label.SkinID = "LblStandard";
            label.ApplyStyleSheetSkin(Page);
            label.Font.Size = new FontUnit(Unit.Pixel(10));
            label.ForeColor = Color.White;
            label.ID = id;
            label.AutoUpdateAfterCallBack = true;
            return label;
        }

        /// <summary>
        /// No SkinID is set here, so only the default skin for FilterTextBox applies.
        /// </summary>
        private AnthemExtensions.FilterTextBox CreateFilterTextBox(string id)
        {
            // The caller sets Width afterwards where a filter cell needs a fixed size; the last
            // quota filter box keeps no width at all.
            AnthemExtensions.FilterTextBox textBox = new AnthemExtensions.FilterTextBox();
            textBox.ApplyStyleSheetSkin(Page);
            textBox.ID = id;
            return textBox;
        }

        /// <summary>
        /// The filter text boxes are sized to line up with these columns. Each filter cell plus its
        /// 20px button cell equals the column width. For example, the doctor filter is 180px, which
        /// plus 20 gives the 200px DoctorName column. If a width changes here, change the matching
        /// filter width too.
        /// </summary>
        private static BoundField CreateBoundField(string dataField, string sortExpression, string headerText, int width)
        {
            BoundField field = new BoundField();
            field.DataField = dataField;
            // GridView renders a header as a sort link only when sorting is allowed and the column
            // has a sort expression, so passing an empty value makes the column unsortable.
            field.SortExpression = sortExpression;
            field.HeaderText = headerText;
            // ItemStyle sizes the data cells only; the header cell takes its look from the grid's
            // header style, such as the classes set by ApplyQuotasHeaderStyle.
            field.ItemStyle.Width = Unit.Pixel(width);
            return field;
        }

        #endregion

        #region "Menu panel"

        /// <summary>
        /// This is the top toolbar: export, paging, status and count, referenced-data toggle, mode
        /// choice, title and menu, in a single table row.
        /// </summary>
        protected Anthem.Panel BuildPnlMenu()
        {
            // The field is overwritten on every call, and methods such as FillGVEvents reach
            // LblStatus through the fields, so they always act on the controls from the latest
            // build.
            PnlMenu = new Anthem.Panel();
            PnlMenu.SkinID = "PnlMenu";
            PnlMenu.ApplyStyleSheetSkin(Page);
            PnlMenu.ID = "PnlMenu";
            // The whole panel is re-rendered after a callback. This also refreshes LblTitle, which
            // has no update flag of its own.
            PnlMenu.AutoUpdateAfterCallBack = true;
            // The 974px width is the same width that FillGridViewQuotasPatients passes to
            // ShowScroll for the quotas grid, so the toolbar and the grid share one width.
            PnlMenu.Width = Unit.Pixel(974);
            PnlMenu.HorizontalAlign = HorizontalAlign.Right;

            // This opens a one-row table; the first, 250px cell holds the export button and the
            // six paging buttons and stays open until the literal after ImgBtnFin.
            AddHtml(PnlMenu, "\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td align=\"left\" style=\"width: 250px; height: 20px;\" valign=\"middle\">\r\n            ");

            ImgBtnExport = CreateImageButton("ImgBtnExport", "ImgBtnExport", ImgBtnExport_Click);
            // Alt+E (the exact key combination depends on the browser) triggers the export button.
            ImgBtnExport.AccessKey = "E";
            PnlMenu.Controls.Add(ImgBtnExport);
            // Whitespace literals between inline image buttons render as a single space, which is
            // the only gap between the buttons.
            AddHtml(PnlMenu, "\r\n            ");

            ImgBtnDebut = CreateImageButton("ImgBtnDebut", "ImgBtnDebut", ImgBtnDebut_Click);
            PnlMenu.Controls.Add(ImgBtnDebut);
            AddHtml(PnlMenu, "\r\n            ");

            // The IDs ImgBtnPrevPage and ImgBtnNextPage differ from their skin IDs, so renaming
            // one of these buttons leaves the theme untouched, but renaming the skin entry means
            // changing the string here.
            ImgBtnPrevPage = CreateImageButton("ImgBtnPrevPage", "ImgBtnPagePrés", ImgBtnPrevPage_Click);
            PnlMenu.Controls.Add(ImgBtnPrevPage);
            AddHtml(PnlMenu, "\r\n            ");

            ImgBtnPrés = CreateImageButton("ImgBtnPrés", "ImgBtnPrés", ImgBtnPrés_Click);
            PnlMenu.Controls.Add(ImgBtnPrés);
            AddHtml(PnlMenu, "\r\n            ");

            ImgBtnSuiv = CreateImageButton("ImgBtnSuiv", "ImgBtnSuiv", ImgBtnSuiv_Click);
            PnlMenu.Controls.Add(ImgBtnSuiv);
            AddHtml(PnlMenu, "\r\n            ");

            ImgBtnNextPage = CreateImageButton("ImgBtnNextPage", "ImgBtnPAgeSuiv", ImgBtnNextPage_Click);
            PnlMenu.Controls.Add(ImgBtnNextPage);
            AddHtml(PnlMenu, "\r\n            ");

            ImgBtnFin = CreateImageButton("ImgBtnFin", "ImgBtnFin", ImgBtnFin_Click);
            PnlMenu.Controls.Add(ImgBtnFin);
            // This closes the button cell and opens the 190px cell that holds the status, the
            // spacer and the item count.
            AddHtml(PnlMenu, "\r\n            </td>\r\n            <td align=\"left\" style=\"width: 190px; height: 20px;\" valign=\"middle\">\r\n            ");

            // The Fill methods replace this text. For example, with two pages and the second page
            // showing, PageIndex is 1, so the label reads " Page : 2 / 2".
            LblStatus = CreateToolbarLabel("LblStatus");
            // This initial text is shown until the paging logic sets the real status.
            LblStatus.Text = "Page 1/1";
            PnlMenu.Controls.Add(LblStatus);
            AddHtml(PnlMenu, "\r\n            ");

            LblSeparator = CreateToolbarLabel("LblSeparator");
            // This label is an empty 10px spacer between the status and the item count.
            LblSeparator.Text = "";
            LblSeparator.Width = Unit.Pixel(10);
            PnlMenu.Controls.Add(LblSeparator);
            AddHtml(PnlMenu, "\r\n            ");

            LblNbrItem = CreateToolbarLabel("LblNbrItem");
            PnlMenu.Controls.Add(LblNbrItem);
            // This opens the 154px cell for the referenced-data check box.
            AddHtml(PnlMenu, "\r\n            </td>\r\n             <td  style=\"width: 154px; height: 20px;\" align=\"left\" valign=\"middle\">\r\n             ");

            // BuildChkByReferencedData assigns the ChkByReferencedData field as a side effect, so
            // the field is null until this line has run.
            PnlMenu.Controls.Add(BuildChkByReferencedData());
            AddHtml(PnlMenu, "\r\n             </td>\r\n             <td  style=\"width: 280px; height: 20px;\" align=\"left\" valign=\"middle\">\r\n                 ");

            // The same holds for BuildRbtnMode, which fills the RbtnMode field before the radio
            // list is placed in the 280px cell.
            PnlMenu.Controls.Add(BuildRbtnMode());
            AddHtml(PnlMenu, "\r\n             </td>            \r\n            <td align=\"right\" style=\"width:150px; height: 20px;\" valign=\"middle\">\r\n            ");

            // LblTitle is not made through CreateToolbarLabel, so it keeps the skin's font size
            // and relies on the panel's update flag.
            LblTitle = new Anthem.Label();
            LblTitle.SkinID = "LblStandard";
            LblTitle.ApplyStyleSheetSkin(Page);
            LblTitle.ID = "LblTitle";
            LblTitle.ForeColor = Color.White;
            LblTitle.Font.Bold = true;
            LblTitle.Text = "";
            PnlMenu.Controls.Add(LblTitle);
            AddHtml(PnlMenu, "\r\n            </td>\r\n            \r\n            <td align=\"left\" style=\"width: 20px; height: 20px;\" valign=\"middle\">\r\n            ");

            // No SkinID is set, so only the theme's default skin for the menu type applies.
            MnuVisibility = new skmMenu.Menu();
            MnuVisibility.ApplyStyleSheetSkin(Page);
            MnuVisibility.ID = "MnuVisibility";
            // A click on any menu item raises MnuVisibility_MenuItemClick.
            MnuVisibility.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(MnuVisibility_MenuItemClick);
            PnlMenu.Controls.Add(MnuVisibility);
            // This closes the menu cell, the row and the table opened at the start of this method.
            AddHtml(PnlMenu, "\r\n            </td>\r\n            </tr>\r\n</table>\r\n");

            // The caller must add the returned panel to the control tree, because controls outside
            // the page tree take no part in view state or event handling.
            return PnlMenu;
        }

        /// <summary>
        /// Builds the toolbar check box and stores it in ChkByReferencedData; BuildPnlMenu adds the
        /// returned instance to its third cell.
        /// </summary>
        private Anthem.CheckBox BuildChkByReferencedData()
        {
            ChkByReferencedData = new Anthem.CheckBox();
            ChkByReferencedData.ApplyStyleSheetSkin(Page);
            ChkByReferencedData.ID = "ChkByReferencedData";
            // The toggle starts checked. AutoCallBack sends each change as an Anthem callback,
            // which raises CheckedChanged without a full page postback.
            ChkByReferencedData.Checked = true;
            ChkByReferencedData.ForeColor = Color.White;
            // The font family, colour and size are set after ApplyStyleSheetSkin, so they override
            // any values from the skin.
            ChkByReferencedData.Font.Names = new string[] { "Verdana" };
            ChkByReferencedData.AutoCallBack = true;
            ChkByReferencedData.Font.Size = new FontUnit(Unit.Pixel(11));
            // The caption is a literal string, not a resource, so it does not change with
            // Profile.Culture.
            ChkByReferencedData.Text = "Donnée réferencées";
            ChkByReferencedData.CheckedChanged += new EventHandler(ChkByReferencedData_CheckedChanged);
            return ChkByReferencedData;
        }

        /// <summary>
        /// Builds the two-item mode list and stores it in RbtnMode; BuildPnlMenu places it in the
        /// 280px cell.
        /// </summary>
        private Anthem.RadioButtonList BuildRbtnMode()
        {
            RbtnMode = new Anthem.RadioButtonList();
            RbtnMode.ApplyStyleSheetSkin(Page);
            // With AutoCallBack, each selection change raises SelectedIndexChanged through a
            // callback.
            RbtnMode.AutoCallBack = true;
            RbtnMode.ForeColor = Color.White;
            RbtnMode.ID = "RbtnMode";
            RbtnMode.Font.Names = new string[] { "Verdana" };
            RbtnMode.Font.Size = new FontUnit(Unit.Pixel(11));
            RbtnMode.RepeatDirection = RepeatDirection.Horizontal;
            // Flow layout renders the items inline instead of inside a table, so both choices fit
            // on the single toolbar row.
            RbtnMode.RepeatLayout = RepeatLayout.Flow;

            ListItem actionItem = new ListItem();
            // Item values are "01" and "02", not the display text. Any code that reads
            // SelectedValue depends on these strings.
            actionItem.Value = "01";
            // "01" is selected by default, so action mode is the initial mode.
            actionItem.Selected = true;
            actionItem.Text = "ActionBelvonia";
            // Items keep their insertion order, so index 0 is "01" and index 1 is "02".
            RbtnMode.Items.Add(actionItem);

            ListItem projectItem = new ListItem();
            projectItem.Value = "02";
            projectItem.Text = "Project";
            RbtnMode.Items.Add(projectItem);

            // SelectedIndexChanged fires only when the selection differs from the one restored
            // from view state, so picking the item that is already selected raises nothing.
            RbtnMode.SelectedIndexChanged += new EventHandler(RbtnMode_SelectedIndexChanged);
            return RbtnMode;
        }

        #endregion

        #region "Quotas filter panel"

        /// <summary>
        /// The filter row sits above the quotas grid. Its fixed 960px width and the "FixedFilter"
        /// class pair with the "FixedHeader" header style, so the filters line up with the grid
        /// columns.
        /// </summary>
        protected Anthem.Panel BuildPnlQuotasPatientFilter()
        {
            // The panel gets the default Panel skin, and the colour, class and size set after it
            // override that skin.
            PnlQuotasPatientFilter = new Anthem.Panel();
            PnlQuotasPatientFilter.ApplyStyleSheetSkin(Page);
            PnlQuotasPatientFilter.ID = "PnlQuotasPatientFilter";
            PnlQuotasPatientFilter.BackColor = Color.White;
            // Setting CssClass replaces any class the skin gave, so both classes needed for
            // alignment are listed here together.
            PnlQuotasPatientFilter.CssClass = "ms-formlabel FixedFilter";
            PnlQuotasPatientFilter.Height = Unit.Pixel(20);
            PnlQuotasPatientFilter.Width = Unit.Pixel(960);

            // For example, the four sized pairs take 180+20, 110+20, 280+20 and 207+20, which is
            // 857px, the same as the 200, 130, 300 and 227px grid columns.
            AddHtml(PnlQuotasPatientFilter, "\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\" height: 20px\">\r\n        <tr>\r\n            <td style=\"width: 180px; height: 20px\">\r\n                ");

            TxtFilterQuotasDoctorName = CreateFilterTextBox("TxtFilterQuotasDoctorName");
            // 180px plus the 20px button cell matches the 200px DoctorName column.
            TxtFilterQuotasDoctorName.Width = Unit.Pixel(180);
            PnlQuotasPatientFilter.Controls.Add(TxtFilterQuotasDoctorName);
            AddHtml(PnlQuotasPatientFilter, "\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" valign=\"middle\" align=\"center\">\r\n            ");

            // Every quota filter button uses the "ImgBtnFilter" skin, so they all share one image;
            // only the IDs tell them apart on callback.
            ImgBtnQuotasPatientFilter1 = CreateImageButton("ImgBtnQuotasPatientFilter1", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);
            PnlQuotasPatientFilter.Controls.Add(ImgBtnQuotasPatientFilter1);
            // This opens the 110px cell that lines up with the FormLabel column.
            AddHtml(PnlQuotasPatientFilter, "\r\n            </td> \r\n            <td style=\"width: 110px; height: 20px\">\r\n                ");

            TxtFilterQuotasFormLabel = CreateFilterTextBox("TxtFilterQuotasFormLabel");
            // 110px plus 20px matches the 130px FormLabel column.
            TxtFilterQuotasFormLabel.Width = Unit.Pixel(110);
            PnlQuotasPatientFilter.Controls.Add(TxtFilterQuotasFormLabel);
            AddHtml(PnlQuotasPatientFilter, "\r\n             </td>\r\n            <td style=\"width: 20px; height: 20px\" valign=\"middle\" align=\"center\">\r\n            ");

            // Every filter button, this one included, uses ImgBtnQuotasPatientFilter1_Click. Any
            // filter button therefore runs the same handler, which presumably applies all the
            // filter text boxes together.
            ImgBtnQuotasPatientFilter2 = CreateImageButton("ImgBtnQuotasPatientFilter2", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);
            PnlQuotasPatientFilter.Controls.Add(ImgBtnQuotasPatientFilter2);
            // This opens the 280px cell for the offered-quantity filter.
            AddHtml(PnlQuotasPatientFilter, "\r\n            </td>\r\n            <td style=\"height: 20px;width:280px\">\r\n                ");

            TxtFilterQuotasOfferedQuantityLabel = CreateFilterTextBox("TxtFilterQuotasOfferedQuantityLabel");
            // 280px plus 20px matches the 300px offered-quantity column.
            TxtFilterQuotasOfferedQuantityLabel.Width = Unit.Pixel(280);
            PnlQuotasPatientFilter.Controls.Add(TxtFilterQuotasOfferedQuantityLabel);
            AddHtml(PnlQuotasPatientFilter, "\r\n             </td>\r\n            <td style=\"width: 20px; height: 20px\" valign=\"middle\" align=\"center\">\r\n            ");

            ImgBtnQuotasPatientFilter4 = CreateImageButton("ImgBtnQuotasPatientFilter4", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);
            PnlQuotasPatientFilter.Controls.Add(ImgBtnQuotasPatientFilter4);
            // This opens the 207px cell for the comment filter.
            AddHtml(PnlQuotasPatientFilter, "\r\n            </td> \r\n            <td style=\"height: 20px;width:207px\">\r\n                ");

            TxtFilterComment = CreateFilterTextBox("TxtFilterComment");
            // 207px plus 20px matches the 227px Comment column.
            TxtFilterComment.Width = Unit.Pixel(207);
            PnlQuotasPatientFilter.Controls.Add(TxtFilterComment);
            AddHtml(PnlQuotasPatientFilter, "\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" valign=\"middle\" align=\"center\">\r\n            ");

            ImgBtnQuotasPatientFilter5 = CreateImageButton("ImgBtnQuotasPatientFilter5", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);
            PnlQuotasPatientFilter.Controls.Add(ImgBtnQuotasPatientFilter5);
            // The last cell has no width, so it takes its width from its content and the table
            // around it.
            AddHtml(PnlQuotasPatientFilter, "\r\n            </td> \r\n            <td style=\"height: 20px;\">\r\n                ");

            // FillGridViewQuotasPatients passes this box, along with PnlQuotasPatientFilter and a
            // 117px width, to ShowScroll each time the grid is filled.
            TxtFilterQuotasFollowUpDateLabel = CreateFilterTextBox("TxtFilterQuotasFollowUpDateLabel");
            // No width is set here, so this box takes whatever space remains in the last cell of
            // the row.
            PnlQuotasPatientFilter.Controls.Add(TxtFilterQuotasFollowUpDateLabel);
            AddHtml(PnlQuotasPatientFilter, "\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" valign=\"middle\" align=\"center\">\r\n            ");

            ImgBtnQuotasPatientFilter6 = CreateImageButton("ImgBtnQuotasPatientFilter6", "ImgBtnFilter", ImgBtnQuotasPatientFilter1_Click);
            PnlQuotasPatientFilter.Controls.Add(ImgBtnQuotasPatientFilter6);
            // This closes the last button cell, the row and the table opened at the start of this
            // method.
            AddHtml(PnlQuotasPatientFilter, "\r\n            </td> \r\n        </tr>\r\n    </table>\r\n");

            // The caller must add the returned panel to the tree, just as for PnlMenu.
            return PnlQuotasPatientFilter;
        }

        #endregion

        #region "Quotas grid columns"

        /// <summary>
        /// Assigning CssClass replaces any class already on the header style instead of adding to
        /// it.
        /// </summary>
        protected void ApplyQuotasHeaderStyle(TableItemStyle headerStyle)
        {
            headerStyle.CssClass = "ms-formlabel FixedHeader";
        }

        /// <summary>
        /// The data field, sort key and header text are all "DoctorName"; the Sorting handlers
        /// store e.SortExpression in Session["SortExpression"] and pass it on to a comparer.
        /// </summary>
        protected BoundField CreateDoctorNameColumn()
        {
            return CreateBoundField("DoctorName", "DoctorName", "DoctorName", 200);
        }

        /// <summary>
        /// The header shows the raw field name "FormLabel" rather than a resource text.
        /// </summary>
        protected BoundField CreateFormLabelColumn()
        {
            return CreateBoundField("FormLabel", "FormLabel", "FormLabel", 130);
        }

        /// <summary>
        /// The header text "Offered" is the only one of the four headers that differs from its data
        /// field.
        /// </summary>
        protected BoundField CreateOfferedQuantityColumn()
        {
            // The column displays OfferedQuantityLabel but sorts on OfferedQuantity, so the sort
            // uses the underlying quantity field rather than the display label.
            return CreateBoundField("OfferedQuantityLabel", "OfferedQuantity", "Offered", 300);
        }

        protected BoundField CreateCommentColumn()
        {
            // At 227px this column lines up with the 207px comment filter and its 20px button.
            return CreateBoundField("Comment", "Comment", "Comment", 227);
        }

        #endregion
    }
}
