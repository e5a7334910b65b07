/*
 * Builds the server controls for a hidden, scrollable sector panel and for a row of patient filter
 * inputs. Each builder stores the new control in this user control's matching field before
 * configuring it. The panel builder places a sector filter panel and a sortable, keyed grid
 * between literal markup that opens and closes a scrolling div. The grid builder fills in its
 * header style, its four bound columns and its pager settings through smaller builders. The
 * filters are nineteen text boxes and nineteen skinned image buttons, and every button sends its
 * click to ImgBtnPatientFilter1_Click.
 */
using System.Resources;

namespace ASP
{
	public partial class modules_projects_controls_datavisibility_ascx : Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility
	{

        #region AnthemControls

		/// <summary>
		/// Fills the grid's column collection with four bound fields. Columns take their position
		/// from the order they are added, so the first builder's field becomes column 0 and the
		/// last becomes column 3. Any code that reaches cells by index depends on this order.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private void __BuildControl__control56(System.Web.UI.WebControls.DataControlFieldCollection __ctrl)
		{
			// Each field is built first and then added. Adding a field puts it at the end of the
			// collection, so reordering these pairs reorders the columns the grid shows.
			System.Web.UI.WebControls.BoundField __ctrl1 = this.__BuildControl__control57();
			__ctrl.Add(__ctrl1);
			System.Web.UI.WebControls.BoundField __ctrl2 = this.__BuildControl__control59();
			__ctrl.Add(__ctrl2);
			System.Web.UI.WebControls.BoundField __ctrl3 = this.__BuildControl__control60();
			__ctrl.Add(__ctrl3);
			System.Web.UI.WebControls.BoundField __ctrl4 = this.__BuildControl__control62();
			__ctrl.Add(__ctrl4);
		}
		
		/// <summary>
		/// Applies the pager settings passed in by the grid builder after it has already set
		/// PagerSettings.Visible to false. The pager therefore stays hidden unless both places are
		/// changed.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private void __BuildControl__control64(System.Web.UI.WebControls.PagerSettings __ctrl)
		{
			// Paging stays on at the grid level. Hiding the pager only removes the page links, so
			// the grid keeps showing just the current page of at most PageSize rows.
			__ctrl.Visible = false;
		}


        /// <summary>
        /// Creates the sector grid and connects its row-bound, sorting and selection events to
        /// handlers of this class. The sector panel builder calls it after the sector filter panel,
        /// which sets where the grid sits inside the scrolling div.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.GridView __BuildControlGVGeographicalSectors()
		{
			AnthemExtensions.GridView __ctrl;
			__ctrl = new AnthemExtensions.GridView();
			// The field is assigned before any property is set, so this.GVGeographicalSectors and
			// __ctrl point to the same instance for the rest of the setup.
			this.GVGeographicalSectors = __ctrl;
			// With no SkinID set, the grid gets the theme's default GridView skin. Properties
			// assigned after this call replace any value the skin supplied, so the explicit Width
			// and PageSize below win over the theme.
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "GVGeographicalSectors";
			// Paging is enabled but its pager is hidden just below. With PageSize 100, a bound
			// source of 250 rows shows only rows 0 to 99 unless PageIndex is changed elsewhere.
			__ctrl.AllowPaging = true;
			__ctrl.PagerSettings.Visible = false;
			__ctrl.AllowSorting = true;
			// SectorCode becomes the single data key of each row. For the row at index i,
			// DataKeys[i].Value holds that row's SectorCode, which is what the selection and
			// row-bound handlers can read without a visible column.
			string[] __tmp_dataKeyNames = new string [] {
					"SectorCode"};
			__ctrl.DataKeyNames = __tmp_dataKeyNames;
			__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
			__ctrl.AutoGenerateColumns = false;
			// Rows react to a double click rather than a single click, as set on this
			// AnthemExtensions grid.
			__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.DoubleClick;
			__ctrl.AscImage = "";
			__ctrl.DescImage = "";
			__ctrl.HidePagerOnOnePage = false;
			__ctrl.TotalRecordString = "";
			__ctrl.UseCoolPager = false;
			// This value is the upper bound on rows rendered at once. Raising or lowering it
			// directly changes how many sectors the user can reach while the pager stays hidden.
			__ctrl.PageSize = 100;
			// Header style, columns and pager settings are filled in place on the grid's own
			// sub-objects, so these builders return nothing and must run after the grid exists.
			this.__BuildControl__control55(__ctrl.HeaderStyle);
			// Columns are added here because AutoGenerateColumns was turned off above. Without
			// this call the grid would render no columns.
			this.__BuildControl__control56(__ctrl.Columns);
			// This repeats the hidden-pager setting from the earlier line through the dedicated
			// builder.
			this.__BuildControl__control64(__ctrl.PagerSettings);
			// The handlers are attached last, after all properties are set. Data binding and user
			// events reach this class only through these three subscriptions.
			__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVGeographicalSectors_RowDataBound);
			__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVGeographicalSectors_Sorting);
			__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVGeographicalSectors_SelectedIndexChanging);
			return __ctrl;
		}
		
		/// <summary>
		/// Builds the sector panel as a fixed 974 by 161 pixel container whose children are a
		/// scrolling div, the sector filter panel and the sector grid, added in that order.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.Panel __BuildControlPnlVisibilitySectors()
		{
			Anthem.Panel __ctrl;
			__ctrl = new Anthem.Panel();
			this.PnlVisibilitySectors = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "PnlVisibilitySectors";
			// The panel starts hidden. While it is not visible, neither it nor any child inside it
			// renders, so the grid and filter panel stay off the page until Visible is set to true
			// elsewhere.
			__ctrl.Visible = false;
			__ctrl.Height = new System.Web.UI.WebControls.Unit(161D, System.Web.UI.WebControls.UnitType.Pixel);
			__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
			// Children are added through the parser interface. Their render order is the order of
			// these AddParsedSubObject calls.
			System.Web.UI.IParserAccessor __parser = __ctrl;
			// Opens a div with the same pixel size as the panel and overflow set to auto, so
			// content taller than 161 pixels scrolls inside it. Its onscroll attribute calls the
			// client function setScrollPos3 on every scroll.
			__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div3\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGH" +
						"T-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-STYLE: none" +
						"\"  onscroll=\"setScrollPos3();\">\r\n    "));
			// The sector filter panel comes first, so it renders above the grid inside the
			// scrolling div.
			Anthem.Panel __ctrl1 = this.__BuildControlPnlSectorFilter();
			__parser.AddParsedSubObject(__ctrl1);
			__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
			// The grid is created by its own builder, which also stores it in
			// GVGeographicalSectors. It must be added after the opening div literal and before the
			// closing one.
			AnthemExtensions.GridView __ctrl2 = this.__BuildControlGVGeographicalSectors();
			__parser.AddParsedSubObject(__ctrl2);
			// Closes the div opened in the first literal. Moving either literal or adding children
			// after this one would place those controls outside the scrolling area or leave the
			// markup unbalanced.
			__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
			return __ctrl;
		}


		/// <summary>
		/// Creates the patient code filter box at 80 pixels. This builder, like every text box
		/// builder below, only creates and sizes the box. It links it to no button and no event.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterPatientCode()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			// Assigning the field first lets page code read the filter value through
			// TxtPatientFilterPatientCode once the box is placed in the page.
			this.TxtPatientFilterPatientCode = __ctrl;
			// No SkinID is set, so the theme's default skin for this text box type applies. The
			// Width assigned afterwards overrides any width from that skin.
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterPatientCode";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		/// <summary>
		/// Creates the image button that sits with the patient code filter. Its click goes to
		/// ImgBtnPatientFilter1_Click, the handler shared by all nineteen filter buttons.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter0()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter0 = __ctrl;
			// SkinID has to be set before ApplyStyleSheetSkin, because that call looks up the
			// theme skin by this ID. Setting it later would leave the button without the
			// ImgBtnFilter skin.
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter0";
			// Every filter button subscribes the same handler. To tell which filter fired, the
			// handler can only use its sender argument or read all the filter boxes.
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		/// <summary>
		/// Creates the 80-pixel name filter box, set up the same way as the patient code box.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterName()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterName = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterName";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		/// <summary>
		/// Creates the second filter button with the shared skin and the shared click handler.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter1()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter1 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter1";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterFirstName()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterFirstName = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterFirstName";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter2()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter2 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter2";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		/// <summary>
		/// The treatment start date box is 130 pixels wide, wider than the plain text boxes at 80.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterBeginTreatementDateLabel()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterBeginTreatementDateLabel = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterBeginTreatementDateLabel";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter3()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter3 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter3";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterInscriptionDateLabel()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterInscriptionDateLabel = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterInscriptionDateLabel";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(110D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter4()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter4 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter4";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		/// <summary>
		/// Creates the status filter box. Its button below follows a different name pattern,
		/// ImgBtnFilter16, yet it calls the same shared handler.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtFilterStatusLabel()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtFilterStatusLabel = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtFilterStatusLabel";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnFilter16()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnFilter16 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnFilter16";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		/// <summary>
		/// Creates the 130-pixel birth date filter box. Whatever the user types arrives as plain
		/// text, because this builder sets no input format.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterBirthDate()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterBirthDate = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterBirthDate";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter5()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter5 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter5";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterSexLabel()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterSexLabel = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterSexLabel";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(70D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter6()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter6 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter6";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterFamilySituationLabel()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterFamilySituationLabel = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterFamilySituationLabel";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter7()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter7 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter7";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		/// <summary>
		/// The confidential data box is 180 pixels wide. The address, break subject and stop
		/// subject boxes are the widest, at 280.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterConfidentialData()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterConfidentialData = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterConfidentialData";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter8()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter8 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter8";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterAddressComplete()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterAddressComplete = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterAddressComplete";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(280D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter9()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter9 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter9";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		

		/// <summary>
		/// Starts the break group: a flag box, a date box and a subject box, each followed by its
		/// own filter button numbered 10 to 12.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterBreakFlag()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterBreakFlag = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterBreakFlag";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter10()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter10 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter10";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		/// <summary>
		/// The break date box is 100 pixels wide, as are the stop date and end-of-program date
		/// boxes.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterBreakDate()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterBreakDate = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterBreakDate";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter11()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter11 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter11";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterBreakSubject()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterBreakSubject = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterBreakSubject";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(280D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter12()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter12 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter12";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}


		/// <summary>
		/// Starts the stop group: a flag box, a date box and a subject box, each followed by a
		/// button numbered 13 to 15 that calls the shared handler.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterStopFlag()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterStopFlag = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterStopFlag";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter13()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter13 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter13";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}


        [System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterStopDate()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterStopDate = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterStopDate";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter14()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter14 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter14";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtPatientFilterStopSubject()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtPatientFilterStopSubject = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtPatientFilterStopSubject";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(280D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnPatientFilter15()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnPatientFilter15 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnPatientFilter15";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}

        /// <summary>
        /// Creates the end-of-program flag filter box. It is followed by ImgBtnFilter18, so the
        /// button numbers here run 18 and then 17, unlike the order in the rest of the region.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtFilterEndOfProgrammFlagLabel()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtFilterEndOfProgrammFlagLabel = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtFilterEndOfProgrammFlagLabel";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnFilter18()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnFilter18 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnFilter18";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}

        /// <summary>
        /// Creates the 100-pixel end-of-program date box, the last text box built here.
        /// ImgBtnFilter17 follows it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
		private AnthemExtensions.FilterTextBox __BuildControlTxtFilterDateEndOfProgramm()
		{
			AnthemExtensions.FilterTextBox __ctrl;
			__ctrl = new AnthemExtensions.FilterTextBox();
			this.TxtFilterDateEndOfProgramm = __ctrl;
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "TxtFilterDateEndOfProgramm";
			__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
			return __ctrl;
		}
		
		/// <summary>
		/// Builds the last filter button with the ImgBtnFilter skin. Like every other filter
		/// button, it sends its click to ImgBtnPatientFilter1_Click.
		/// </summary>
		[System.Diagnostics.DebuggerNonUserCode()]
		private Anthem.ImageButton __BuildControlImgBtnFilter17()
		{
			Anthem.ImageButton __ctrl;
			__ctrl = new Anthem.ImageButton();
			this.ImgBtnFilter17 = __ctrl;
			__ctrl.SkinID = "ImgBtnFilter";
			__ctrl.ApplyStyleSheetSkin(this.Page);
			__ctrl.ID = "ImgBtnFilter17";
			__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
			return __ctrl;
		}

        #endregion
	}
}
