/*
 * Builds the call-center follow-up screen as a tree of server controls and hooks their events to
 * handlers inherited from the base class. FrameworkInitialize runs the whole build in one pass. It
 * first creates a top panel with navigation image buttons, three status labels, a date picker, a
 * follow-up type radio list and a menu. It then creates a scrollable block holding a filter row
 * and the follow-up grid. Each builder creates a control, stores it in the matching inherited
 * field, applies its theme skin, sets properties and hands it to a parent builder. The parent
 * appends it between literal HTML fragments. The grid's row templates are run again for every row
 * during data binding, so those per-row controls are never stored in fields and are reached
 * through the row.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace ASP
{
	/// <summary>
	/// Concrete control behind ~/Modules/Projects/Controls/CallCenterManagement.ascx. This class
	/// only builds the control tree, attaches events and holds the shared string resource. The
	/// event handlers and the fields that receive each control come from the base class it derives
	/// from.
	/// </summary>
	[global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
	public class modules_projects_controls_callcentermanagement_ascx : Modules.Projects.Controls.Modules_Projects_Controls_CallCenterManagement
	{
			#region - Designer generated code -

			/// <summary>
			/// ImgBtnExport
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnExport()
			{
				// Every single-control builder below follows one pattern: create the control,
				// store it in the inherited field, set SkinID, apply the skin, then set the
				// remaining properties and events.
				Anthem.ImageButton __ctrl;
				// The chained assignment puts the same instance in the ImgBtnExport field and the
				// local. Inherited handlers can then reach the button through the field once the
				// tree is built.
				this.ImgBtnExport = __ctrl = new Anthem.ImageButton();
				// The theme skin is looked up by this id, so it has to be set before
				// ApplyStyleSheetSkin runs.
				__ctrl.SkinID = "ImgBtnExport";
				// Any property assigned after this call overrides the value the skin gave for the
				// same property. Keep overrides below this line.
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnExport";
				// Clicks run ImgBtnExport_Click on the server. The handler is inherited and not
				// defined in this class.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnExport_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnDebut
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnDebut()
			{
				Anthem.ImageButton __ctrl;
				// Stored in the ImgBtnDebut field so handlers can show, hide or disable it later.
				this.ImgBtnDebut = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnDebut";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnDebut";
				// ImgBtnDebut_Click handles this button; each navigation button has its own
				// handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnDebut_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnPrevPage
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnPrevPage()
			{
				Anthem.ImageButton __ctrl;
				// ImgBtnPrevPage is the second of the navigation buttons after Export. The panel
				// places them in the order Export, Debut, PrevPage, Prés, Suiv, NextPage, Fin.
				this.ImgBtnPrevPage = __ctrl = new Anthem.ImageButton();
				// The skin id differs from the control id. This button is styled by the
				// ImgBtnPagePrés skin, while the ImgBtnPrés button uses the ImgBtnPrés skin. The
				// string must match a skin id in the page theme.
				__ctrl.SkinID = "ImgBtnPagePrés";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnPrevPage";
				// Handled by ImgBtnPrevPage_Click, separate from the ImgBtnPrés_Click handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnPrevPage_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnPrés
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnPrés()
			{
				Anthem.ImageButton __ctrl;
				// The field name and control ID keep the accented character, so code locating the
				// control by ID must use exactly "ImgBtnPrés".
				this.ImgBtnPrés = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnPrés";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnPrés";
				// Handled by ImgBtnPrés_Click.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnPrés_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnSuiv
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnSuiv()
			{
				Anthem.ImageButton __ctrl;
				// Stored in the ImgBtnSuiv field; it sits right after ImgBtnPrés in the panel.
				this.ImgBtnSuiv = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnSuiv";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnSuiv";
				// Handled by ImgBtnSuiv_Click.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnSuiv_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnNextPage
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnNextPage()
			{
				Anthem.ImageButton __ctrl;
				// Stored in the ImgBtnNextPage field; it mirrors ImgBtnPrevPage on the other side
				// of Prés/Suiv.
				this.ImgBtnNextPage = __ctrl = new Anthem.ImageButton();
				// The skin id ImgBtnPAgeSuiv is used exactly as written and has to match the skin
				// id in the theme for the button to get its look.
				__ctrl.SkinID = "ImgBtnPAgeSuiv";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnNextPage";
				// Handled by ImgBtnNextPage_Click.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnNextPage_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFin
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFin()
			{
				Anthem.ImageButton __ctrl;
				// Stored in the ImgBtnFin field; it is the last button in the navigation cell.
				this.ImgBtnFin = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFin";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFin";
				// Handled by ImgBtnFin_Click.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFin_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// LblStatus
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.Label __BuildControlLblStatus()
			{
				Anthem.Label __ctrl;
				// First of three labels in the status cell (LblStatus, LblSeparator, LblNbrItem).
				// All three use the LblStandard skin, then override size and colour.
				this.LblStatus = __ctrl = new Anthem.Label();
				__ctrl.SkinID = "LblStandard";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				// The 9px font size is set after the skin is applied, so it replaces any size the
				// LblStandard skin carries.
				__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
				// White text on the menu panel. Because it is set after the skin, this colour wins
				// over the skin's colour.
				__ctrl.ForeColor = System.Drawing.Color.White;
				__ctrl.ID = "LblStatus";
				// With AutoUpdateAfterCallBack on, Anthem re-renders this label in every callback
				// response. Text that handlers set during a callback therefore shows without a
				// full page postback.
				__ctrl.AutoUpdateAfterCallBack = true;
				return __ctrl;
			}
		
			/// <summary>
			/// LblSeparator
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.Label __BuildControlLblSeparator()
			{
				Anthem.Label __ctrl;
				// LblSeparator sits between LblStatus and LblNbrItem in the status cell.
				this.LblSeparator = __ctrl = new Anthem.Label();
				__ctrl.SkinID = "LblStandard";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
				// Starts with no text and a fixed 10px width (next line), so it holds a gap
				// between the two other labels until some handler gives it text.
				__ctrl.Text = "";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel);
				__ctrl.ForeColor = System.Drawing.Color.White;
				__ctrl.ID = "LblSeparator";
				// Also refreshed on every callback, so any text set on it later appears without a
				// full postback.
				__ctrl.AutoUpdateAfterCallBack = true;
				return __ctrl;
			}
		
			/// <summary>
			/// LblNbrItem
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.Label __BuildControlLblNbrItem()
			{
				Anthem.Label __ctrl;
				// Stored in the LblNbrItem field, the third label in the status cell.
				this.LblNbrItem = __ctrl = new Anthem.Label();
				__ctrl.SkinID = "LblStandard";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
				__ctrl.ForeColor = System.Drawing.Color.White;
				__ctrl.ID = "LblNbrItem";
				// Refreshed on callbacks like the other two status labels.
				__ctrl.AutoUpdateAfterCallBack = true;
				return __ctrl;
			}
		
			/// <summary>
			/// DTPDate
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Privetec.Web.Controls.DatePicker __BuildControlDTPDate()
			{
				Privetec.Web.Controls.DatePicker __ctrl;
				// The date picker goes in its own 150px centred cell of the top panel.
				this.DTPDate = __ctrl = new Privetec.Web.Controls.DatePicker();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "DTPDate";
				// Only the calendar's opening position is set here; no date is preselected.
				__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.RightDown;
				// Date changes arrive as a CommandEventHandler call to DTPDate_OnSelectionChanged,
				// not as a plain EventHandler.
				__ctrl.SelectionChanged += new System.Web.UI.WebControls.CommandEventHandler(this.DTPDate_OnSelectionChanged);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control3
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.ListItem __BuildControl__control3()
			{
				System.Web.UI.WebControls.ListItem __ctrl;
				// Radio items are built with only a Value. ListItem.Text falls back to Value when
				// no text is set, so the button label shows the code itself, e.g. "FUP".
				__ctrl = new System.Web.UI.WebControls.ListItem();
				__ctrl.Value = "FUP";
				// FUP is the only item marked Selected, which makes it the initial choice when the
				// list is first built. Posted state can change the selection afterwards.
				__ctrl.Selected = true;
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control4
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.ListItem __BuildControl__control4()
			{
				System.Web.UI.WebControls.ListItem __ctrl;
				__ctrl = new System.Web.UI.WebControls.ListItem();
				// OPENEDFUP is not preselected, so FUP stays the single initial selection.
				__ctrl.Value = "OPENEDFUP";
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control5
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.ListItem __BuildControl__control5()
			{
				System.Web.UI.WebControls.ListItem __ctrl;
				__ctrl = new System.Web.UI.WebControls.ListItem();
				// Value CLOSEDFUP is also the text shown, through the same Text-to-Value fallback.
				__ctrl.Value = "CLOSEDFUP";
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control6
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.ListItem __BuildControl__control6()
			{
				System.Web.UI.WebControls.ListItem __ctrl;
				__ctrl = new System.Web.UI.WebControls.ListItem();
				// Value CANCELEDFUP, fourth item in the list.
				__ctrl.Value = "CANCELEDFUP";
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control7
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.ListItem __BuildControl__control7()
			{
				System.Web.UI.WebControls.ListItem __ctrl;
				__ctrl = new System.Web.UI.WebControls.ListItem();
				// Value SAVEDFUP, last item in the list.
				__ctrl.Value = "SAVEDFUP";
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control2
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control2(System.Web.UI.WebControls.ListItemCollection __ctrl)
			{
			
				// Items are added in a fixed order, giving indices 0 FUP, 1 OPENEDFUP, 2
				// CLOSEDFUP, 3 CANCELEDFUP, 4 SAVEDFUP. Code that reads SelectedIndex instead of
				// SelectedValue depends on this order.
				System.Web.UI.WebControls.ListItem __ctrl1 = __BuildControl__control3();
				__ctrl.Add(__ctrl1);
			
				System.Web.UI.WebControls.ListItem __ctrl2 = __BuildControl__control4();
				__ctrl.Add(__ctrl2);
			
				System.Web.UI.WebControls.ListItem __ctrl3 = __BuildControl__control5();
				__ctrl.Add(__ctrl3);
			
				System.Web.UI.WebControls.ListItem __ctrl4 = __BuildControl__control6();
				__ctrl.Add(__ctrl4);
			
				System.Web.UI.WebControls.ListItem __ctrl5 = __BuildControl__control7();
				// SAVEDFUP is added last, so the list ends with five items.
				__ctrl.Add(__ctrl5);
			
			}
		
			/// <summary>
			/// RbtFollowUps
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.RadioButtonList __BuildControlRbtFollowUps()
			{
				Anthem.RadioButtonList __ctrl;
				// Stored in the RbtFollowUps field, where the inherited SelectedIndexChanged
				// handler can read the chosen code.
				this.RbtFollowUps = __ctrl = new Anthem.RadioButtonList();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "RbtFollowUps";
				__ctrl.ForeColor = System.Drawing.Color.White;
				__ctrl.Font.Bold = false;
				// AutoCallBack makes a change of selection send an Anthem callback at once. The
				// server then raises SelectedIndexChanged without waiting for another button
				// press.
				__ctrl.AutoCallBack = true;
				// Horizontal layout keeps the five radio buttons on one line inside the 400px cell
				// of the top panel.
				__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
				__ctrl.Font.Names = new string[] {"Verdana"};
				// Font name and 10px size are set after the skin, so they replace the skin's font
				// values.
				__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
				// The five items are filled in before the change handler is attached.
				__BuildControl__control2(__ctrl.Items);
				// Selection changes go to RbtFollowUps_SelectedIndexChanged.
				__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtFollowUps_SelectedIndexChanged);
				return __ctrl;
			}
		
			/// <summary>
			/// MnuCallCenterManagment
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private skmMenu.Menu __BuildControlMnuCallCenterManagment()
			{
				skmMenu.Menu __ctrl;
				// Stored in the MnuCallCenterManagment field. It is placed in the right-aligned
				// last cell of the top panel.
				this.MnuCallCenterManagment = __ctrl = new skmMenu.Menu();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "MnuCallCenterManagment";
				// Item clicks are routed to MnuCallCenterManagment_MenuItemClick through the menu
				// library's own event delegate.
				__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuCallCenterManagment_MenuItemClick);
				return __ctrl;
			}
		
			/// <summary>
			/// PnlMenuActionPlan
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.Panel __BuildControlPnlMenuActionPlan()
			{
				Anthem.Panel __ctrl;
				// Top panel holding every toolbar control. It is built first and added as the
				// first child of this control.
				this.PnlMenuActionPlan = __ctrl = new Anthem.Panel();
				// The PnlMenu skin styles the panel. The height, alignment and width below are set
				// after it and override it.
				__ctrl.SkinID = "PnlMenu";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "PnlMenuActionPlan";
				__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
				__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
				// The 974px width matches the width of the scrolling div that follows, so the
				// toolbar and the grid area line up on screen.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
				// IParserAccessor lets the builder append children in markup order. Each
				// AddParsedSubObject call adds the next child, so literal HTML and controls render
				// exactly in the order they are added here.
				System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
				
				// Opens a one-row table. Its first 200px cell holds the seven image buttons that
				// follow.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
    <table border=""0"" cellpadding=""0"" cellspacing=""0"">
        <tr>
            <td align=""left"" style=""width: 200px; height: 20px;"" valign=""middle"">
            "));
				
				// Builder calls both create each control and fill its field. Removing a call here
				// would leave that field null for the handlers.
				Anthem.ImageButton __ctrl1 = this.__BuildControlImgBtnExport();
				__parser.AddParsedSubObject(__ctrl1);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnDebut();
				__parser.AddParsedSubObject(__ctrl2);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				Anthem.ImageButton __ctrl3 = this.__BuildControlImgBtnPrevPage();
				__parser.AddParsedSubObject(__ctrl3);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				// The previous button with the accented name sits between PrevPage and Suiv.
				Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnPrés();
				__parser.AddParsedSubObject(__ctrl4);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				Anthem.ImageButton __ctrl5 = this.__BuildControlImgBtnSuiv();
				__parser.AddParsedSubObject(__ctrl5);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnNextPage();
				__parser.AddParsedSubObject(__ctrl6);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				Anthem.ImageButton __ctrl7 = this.__BuildControlImgBtnFin();
				__parser.AddParsedSubObject(__ctrl7);
				// Closes the button cell and opens the 200px status cell for the three labels.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"  
            </td>
            <td style=""height: 20px;width:200px"" valign=""top"" align=""left"">
            "));
				
				// LblStatus comes first in the status cell, followed by the separator and the item
				// count label.
				Anthem.Label __ctrl8 = this.__BuildControlLblStatus();
				__parser.AddParsedSubObject(__ctrl8);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				Anthem.Label __ctrl9 = this.__BuildControlLblSeparator();
				__parser.AddParsedSubObject(__ctrl9);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				Anthem.Label __ctrl10 = this.__BuildControlLblNbrItem();
				__parser.AddParsedSubObject(__ctrl10);
				// Closes the status cell and opens the 150px centred cell for the date picker.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"

            </td>
            <td style=""width:150px;height: 20px;"" valign=""middle"" align=""center"">
            "));
				
				Privetec.Web.Controls.DatePicker __ctrl11 = this.__BuildControlDTPDate();
				__parser.AddParsedSubObject(__ctrl11);
				// Closes the date cell and opens the 400px cell for the follow-up type radio list.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            </td>
            <td align=""left"" style=""width:400px; height: 20px"">  
           "));
				
				Anthem.RadioButtonList __ctrl12 = this.__BuildControlRbtFollowUps();
				__parser.AddParsedSubObject(__ctrl12);
				// Closes the radio cell and opens the right-aligned last cell for the menu.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            </td>
            <td align=""right"" style=""height: 20px"">     
            "));
				
				skmMenu.Menu __ctrl13 = this.__BuildControlMnuCallCenterManagment();
				__parser.AddParsedSubObject(__ctrl13);
				// Closes the table. Table tags are split across literal fragments, so moving a
				// control must keep each opening and closing tag in its fragment.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"           
            </td>
        </tr>
    </table>
"));
				
				// The finished panel is returned to __BuildControlTree, which adds it before the
				// scrolling div.
				return __ctrl;
			}
		
			/// <summary>
			/// TxtFilterDate
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlTxtFilterDate()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// Filter box for the date column, stored in TxtFilterDate.
				this.TxtFilterDate = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "TxtFilterDate";
				// 90px, the same width as the cell built for it in the filter row.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(90D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter1
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter1()
			{
				Anthem.ImageButton __ctrl;
				// First filter button, placed right after TxtFilterDate.
				this.ImgBtnFilter1 = __ctrl = new Anthem.ImageButton();
				// Every filter button shares the ImgBtnFilter skin.
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter1";
				// ImgBtnFilter1_Click also handles every other filter button in this row. That
				// handler has to look at sender or at all the filter boxes, since any of the ten
				// buttons can trigger it.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// TxtFilterPatientCode
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlTxtFilterPatientCode()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// Filter box for the patient column, 80px wide.
				this.TxtFilterPatientCode = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "TxtFilterPatientCode";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter5
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter5()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter5 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter5";
				// ImgBtnFilter5 sits next to the patient box but is wired to the shared
				// ImgBtnFilter1_Click handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// FilterTextLabel
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlFilterTextLabel()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// Despite its name this is a text box, placed over the follow-up label column with
				// a 210px width.
				this.FilterTextLabel = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "FilterTextLabel";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(210D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter2
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter2()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter2 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter2";
				// ImgBtnFilter2 follows FilterTextLabel and uses the shared handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// FilterTextStatus
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlFilterTextStatus()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// Filter box for the status column, 80px wide.
				this.FilterTextStatus = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "FilterTextStatus";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter3
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter3()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter3 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter3";
				// ImgBtnFilter3 follows FilterTextStatus and uses the shared handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// TxtFilterDestinationInformation
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlTxtFilterDestinationInformation()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// The widest filter box at 300px, for the destination column.
				this.TxtFilterDestinationInformation = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "TxtFilterDestinationInformation";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter6
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter6()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter6 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter6";
				// ImgBtnFilter6 follows the destination box and uses the shared handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// TxtFilterModifiedDate
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlTxtFilterModifiedDate()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// Filter box for the modified-date column, 130px wide.
				this.TxtFilterModifiedDate = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "TxtFilterModifiedDate";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter7
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter7()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter7 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter7";
				// ImgBtnFilter7 follows the modified-date box and uses the shared handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// TxtFilterlSourceInformation
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlTxtFilterlSourceInformation()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// The name TxtFilterlSourceInformation, with its extra l, is used as it stands for
				// both field and ID. This 230px box sits over the SourceInformation column.
				this.TxtFilterlSourceInformation = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "TxtFilterlSourceInformation";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(230D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter9
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter9()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter9 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter9";
				// ImgBtnFilter9 follows the source box and uses the shared handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// TxtFilterInitialSourceInformation
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlTxtFilterInitialSourceInformation()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// 230px filter box for the initial-source column.
				this.TxtFilterInitialSourceInformation = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "TxtFilterInitialSourceInformation";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(230D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter8
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter8()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter8 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter8";
				// ImgBtnFilter8 follows the initial-source box and uses the shared handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// FilterTextRetardNumber
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlFilterTextRetardNumber()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// 80px filter box for the RetardNumber column.
				this.FilterTextRetardNumber = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "FilterTextRetardNumber";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter4
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter4()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter4 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter4";
				// ImgBtnFilter4 follows the RetardNumber box and uses the shared handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// TxtFilterEchantillonFlagCode
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.FilterTextBox __BuildControlTxtFilterEchantillonFlagCode()
			{
				AnthemExtensions.FilterTextBox __ctrl;
				// 80px filter box for the EchantillonFlagCode sort key of the checkbox column.
				this.TxtFilterEchantillonFlagCode = __ctrl = new AnthemExtensions.FilterTextBox();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "TxtFilterEchantillonFlagCode";
				__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFilter10
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControlImgBtnFilter10()
			{
				Anthem.ImageButton __ctrl;
				this.ImgBtnFilter10 = __ctrl = new Anthem.ImageButton();
				__ctrl.SkinID = "ImgBtnFilter";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFilter10";
				// ImgBtnFilter10, the last filter button, also uses the shared handler.
				__ctrl.Click += new ImageClickEventHandler(this.ImgBtnFilter1_Click);
				return __ctrl;
			}
		
			/// <summary>
			/// PnllFilter
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.Panel __BuildControlPnllFilter()
			{
				Anthem.Panel __ctrl;
				// Filter row, stored in PnllFilter. It is placed inside the scrolling div directly
				// above the grid.
				this.PnllFilter = __ctrl = new Anthem.Panel();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "PnllFilter";
				__ctrl.BackColor = System.Drawing.Color.White;
				// The ms-formlabel and FixedFilter classes are both applied. Any layout they
				// impose comes from the style sheet, not from this code.
				__ctrl.CssClass = "ms-formlabel FixedFilter";
				__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
				// 1714px, the same width as GVFollowUpsManagment. The filter row and the grid
				// therefore span the same width and scroll together inside the 974px div.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(1714D, System.Web.UI.WebControls.UnitType.Pixel);
				// Children are appended in order. Each filter box gets a fixed-width cell followed
				// by a centred cell for its button.
				System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
				
				// The boxes run in the same left-to-right order as the grid's visible data
				// columns, from the date column to the EchantillonFlagCode column. The button
				// numbers go 1, 5, 2, 3, 6, 7, 9, 8, 4, 10 across the row, not in sequence.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        <table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""height: 20px"">
            <tr>
                <td style=""width: 90px; height: 20px"">
                    "));
				
				AnthemExtensions.FilterTextBox __ctrl1 = this.__BuildControlTxtFilterDate();
				__parser.AddParsedSubObject(__ctrl1);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnFilter1();
				__parser.AddParsedSubObject(__ctrl2);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                <td style=""width: 80px; height: 20px"">
                    "));
				
				AnthemExtensions.FilterTextBox __ctrl3 = this.__BuildControlTxtFilterPatientCode();
				__parser.AddParsedSubObject(__ctrl3);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnFilter5();
				__parser.AddParsedSubObject(__ctrl4);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                <td style=""width: 210px; height: 20px"">
                    "));
				
				// FilterTextLabel is the third box, matching the FollowupLabel column that is
				// third among the data columns.
				AnthemExtensions.FilterTextBox __ctrl5 = this.__BuildControlFilterTextLabel();
				__parser.AddParsedSubObject(__ctrl5);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnFilter2();
				__parser.AddParsedSubObject(__ctrl6);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                <td style=""width: 80px; height: 20px"">
                 "));
				
				AnthemExtensions.FilterTextBox __ctrl7 = this.__BuildControlFilterTextStatus();
				__parser.AddParsedSubObject(__ctrl7);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl8 = this.__BuildControlImgBtnFilter3();
				__parser.AddParsedSubObject(__ctrl8);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td style=""width: 300px; height: 20px"">
                    "));
				
				AnthemExtensions.FilterTextBox __ctrl9 = this.__BuildControlTxtFilterDestinationInformation();
				__parser.AddParsedSubObject(__ctrl9);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl10 = this.__BuildControlImgBtnFilter6();
				__parser.AddParsedSubObject(__ctrl10);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                <td style=""width: 130px; height: 20px"">
                    "));
				
				AnthemExtensions.FilterTextBox __ctrl11 = this.__BuildControlTxtFilterModifiedDate();
				__parser.AddParsedSubObject(__ctrl11);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl12 = this.__BuildControlImgBtnFilter7();
				__parser.AddParsedSubObject(__ctrl12);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                <td style=""width: 230px; height: 20px"">
                    "));
				
				// The source box and the initial-source box that follows both get 230px cells.
				AnthemExtensions.FilterTextBox __ctrl13 = this.__BuildControlTxtFilterlSourceInformation();
				__parser.AddParsedSubObject(__ctrl13);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl14 = this.__BuildControlImgBtnFilter9();
				__parser.AddParsedSubObject(__ctrl14);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                <td style=""width: 230px; height: 20px"">
                    "));
				
				AnthemExtensions.FilterTextBox __ctrl15 = this.__BuildControlTxtFilterInitialSourceInformation();
				__parser.AddParsedSubObject(__ctrl15);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl16 = this.__BuildControlImgBtnFilter8();
				__parser.AddParsedSubObject(__ctrl16);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                <td style=""width: 80px; height: 20px"">
                 "));
				
				AnthemExtensions.FilterTextBox __ctrl17 = this.__BuildControlFilterTextRetardNumber();
				__parser.AddParsedSubObject(__ctrl17);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl18 = this.__BuildControlImgBtnFilter4();
				__parser.AddParsedSubObject(__ctrl18);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                <td style=""width: 80px; height: 20px"">
                 "));
				
				AnthemExtensions.FilterTextBox __ctrl19 = this.__BuildControlTxtFilterEchantillonFlagCode();
				__parser.AddParsedSubObject(__ctrl19);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
                 <td valign=""middle"" align=""center"">
                    "));
				
				Anthem.ImageButton __ctrl20 = this.__BuildControlImgBtnFilter10();
				__parser.AddParsedSubObject(__ctrl20);
				// Closes the filter table; the returned panel is added inside the scrolling div.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                </td>
            </tr>
        </table>
    "));
				
				return __ctrl;
			}
		
			/// <summary>
			/// ImgBtnFormRequest
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private Anthem.ImageButton __BuildControl__control11()
			{
				Anthem.ImageButton __ctrl;
				// Per-row button. It is not stored in a field because the item template builds a
				// new one for every grid row.
				__ctrl = new Anthem.ImageButton();
				// TemplateControl is set to this control so the per-row button resolves its event
				// handler against this user control instead of the row that contains it.
				__ctrl.TemplateControl = this;
				__ctrl.SkinID = "ImgBtnFormRequestGrid";
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "ImgBtnFormRequest";
				// Fixed at 15x15px so it fits in the 20px first column.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(15D, System.Web.UI.WebControls.UnitType.Pixel);
				__ctrl.Height = new System.Web.UI.WebControls.Unit(15D, System.Web.UI.WebControls.UnitType.Pixel);
				// Every row's button calls Row_FormRequest. The handler has to work out the row
				// from the sender, since all rows share one method.
				__ctrl.Click += new ImageClickEventHandler(this.Row_FormRequest);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control10
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control10(System.Web.UI.Control __ctrl)
			{
				// Runs once per data row when the grid builds the item template, with that row's
				// cell as __ctrl. Each run adds whitespace, a new ImgBtnFormRequest button and
				// more whitespace.
				System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
				
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
				
				// Each row gets a button with the same ID. The GridViewRow is a naming container,
				// so the rendered client ids still differ from row to row.
				Anthem.ImageButton __ctrl1 = this.__BuildControl__control11();
				__parser.AddParsedSubObject(__ctrl1);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"             
            "));
				
			}
		
			/// <summary>
			/// __BuildControl__control12
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control12(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				// First grid column is 20px, enough for the 15px form button.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control9
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.TemplateField __BuildControl__control9()
			{
				System.Web.UI.WebControls.TemplateField __ctrl;
				// Column 0 of the grid: a template column with no DataField, no sort expression
				// and no header text.
				__ctrl = new System.Web.UI.WebControls.TemplateField();
				// CompiledBindableTemplateBuilder calls __BuildControl__control10 for each row.
				// The null second argument means no two-way bound values are extracted from this
				// template.
				__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control10), null);
				// Only the item cell width is set; the header keeps the grid-wide header style.
				__BuildControl__control12(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control13
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control13()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 1 shows the FollowupDateLabel value.
				__ctrl.DataField = "FollowupDateLabel";
				__ctrl.HeaderText = "FollowupDateLabel";
				// Sorting uses FollowupDate, not the displayed label, so a header click on this
				// column passes "FollowupDate" to GVFollowUpsManagment_Sorting.
				__ctrl.SortExpression = "FollowupDate";
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control15
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control15(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				// Item cells of the patient column are 100px wide.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control14
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control14()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 2 shows PatientCode. The same field is bound again as a hidden column
				// further down.
				__ctrl.DataField = "PatientCode";
				__ctrl.HeaderText = "Patient";
				__ctrl.SortExpression = "PatientCode";
				__BuildControl__control15(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control17
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control17(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				__ctrl.Width = new System.Web.UI.WebControls.Unit(230D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control16
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control16()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 3 shows FollowupLabel, which is also one of the grid's data keys.
				__ctrl.DataField = "FollowupLabel";
				__ctrl.HeaderText = "FollowupLabel";
				// Sorting this column uses FormCode, not FollowupLabel, so the sort expression
				// sent to the Sorting handler is "FormCode".
				__ctrl.SortExpression = "FormCode";
				__BuildControl__control17(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control19
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control19(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control18
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control18()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 4 shows FollowupStatus. Its code form, FollowupStatusCode, is kept
				// separately as a hidden column and a data key.
				__ctrl.DataField = "FollowupStatus";
				__ctrl.HeaderText = "FollowupStatus";
				__ctrl.SortExpression = "FollowupStatus";
				__BuildControl__control19(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control21
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control21(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				// Destination is the widest data column at 320px.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control20
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control20()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 5, sorted by its own DestinationInformation value.
				__ctrl.DataField = "DestinationInformation";
				__ctrl.HeaderText = "DestinationInformation";
				__ctrl.SortExpression = "DestinationInformation";
				__BuildControl__control21(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control23
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control23(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				__ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control22
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control22()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				__ctrl.DataField = "LastUpdate";
				// Column 6 header is fixed French text rather than the field name; LastUpdate is
				// shown as bound, with no format string.
				__ctrl.HeaderText = "Modifié le";
				__ctrl.SortExpression = "LastUpdate";
				__BuildControl__control23(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control25
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control25(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				__ctrl.Width = new System.Web.UI.WebControls.Unit(250D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control24
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control24()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				__ctrl.DataField = "SourceInformation";
				// Column 7 shows SourceInformation under a fixed French header.
				__ctrl.HeaderText = "Exécuté par";
				__ctrl.SortExpression = "SourceInformation";
				__BuildControl__control25(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control27
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control27(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				// Both source columns are 250px wide.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(250D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control26
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control26()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				__ctrl.DataField = "InitialSourceInformation";
				// Column 8 shows InitialSourceInformation under a fixed French header.
				__ctrl.HeaderText = "Utilisateur initial";
				// This column sorts by its own InitialSourceInformation value.
				__ctrl.SortExpression = "InitialSourceInformation";
				__BuildControl__control27(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control29
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control29(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control28
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control28()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 9 shows RetardNumber with the field name as header, sorted by the same
				// field.
				__ctrl.DataField = "RetardNumber";
				__ctrl.HeaderText = "RetardNumber";
				__ctrl.SortExpression = "RetardNumber";
				__BuildControl__control29(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// chkEchantillonFlag
			/// </summary>
			public void __DataBinding__control32(object sender, EventArgs e)
			{
				// sender is the per-row checkbox that __BuildControl__control32 builds, raised
				// while its row binds.
				System.Web.UI.WebControls.CheckBox Target = ((System.Web.UI.WebControls.CheckBox)(sender));
				// The binding container is cast to IDataItemContainer; the value below is read
				// through this.Eval, which uses the data item currently being bound.
				System.Web.UI.IDataItemContainer __container = ((System.Web.UI.IDataItemContainer)(Target.BindingContainer));
				// The Eval result is unboxed straight to bool, so every row must carry a boolean
				// EchantillonFlag. A DBNull value raises InvalidCastException and a null raises
				// NullReferenceException during binding.
				Target.Checked = ((bool)(this.Eval("EchantillonFlag")));
			}
		
			/// <summary>
			/// chkEchantillonFlag
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.CheckBox __BuildControl__control32()
			{
				System.Web.UI.WebControls.CheckBox __ctrl;
				// One checkbox is created per row by the item template of the EchantillonFlagCode
				// column.
				__ctrl = new System.Web.UI.WebControls.CheckBox();
				// TemplateControl is set to this control, so the DataBinding handler and Eval
				// resolve against this user control.
				__ctrl.TemplateControl = this;
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "chkEchantillonFlag";
				// Disabled, so the box only shows the flag and the user cannot change it.
				__ctrl.Enabled = false;
				// Checked is filled only when the row binds. The box stays unchecked if the grid
				// is never data bound.
				__ctrl.DataBinding += new EventHandler(this.__DataBinding__control32);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control31
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control31(System.Web.UI.Control __ctrl)
			{
				// Runs per row to fill the template cell with whitespace, the checkbox and
				// whitespace.
				System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
				
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                "));
				
				System.Web.UI.WebControls.CheckBox __ctrl1 = this.__BuildControl__control32();
				__parser.AddParsedSubObject(__ctrl1);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                "));
				
			}
		
			/// <summary>
			/// __BuildControl__control33
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control33(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				// The checkbox column is 100px wide.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
			}
		
			/// <summary>
			/// __BuildControl__control30
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.TemplateField __BuildControl__control30()
			{
				System.Web.UI.WebControls.TemplateField __ctrl;
				// Column 10: the checkbox template column. It has no header text set here.
				__ctrl = new System.Web.UI.WebControls.TemplateField();
				// Same template builder setup as the form button column, with no two-way value
				// extraction.
				__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control31), null);
				// Sorting this column uses EchantillonFlagCode, the same field the last filter box
				// targets, while its cells show EchantillonFlag.
				__ctrl.SortExpression = "EchantillonFlagCode";
				__BuildControl__control33(__ctrl.ItemStyle);
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control34
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control34()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 11. Hidden columns from here to the end still take column and cell
				// indices, so visible columns keep indices 0 to 10.
				__ctrl.DataField = "EchantillonFlagCode";
				// With Visible false, no cell for this field is rendered to the page.
				__ctrl.Visible = false;
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control35
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control35()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 12, hidden; FollowupStatusCode is also a data key.
				__ctrl.DataField = "FollowupStatusCode";
				__ctrl.Visible = false;
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control36
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control36()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 13, hidden; ActionCode is the first data key.
				__ctrl.DataField = "ActionCode";
				__ctrl.Visible = false;
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control37
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control37()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 14, a hidden second binding of PatientCode, also a data key.
				__ctrl.DataField = "PatientCode";
				__ctrl.Visible = false;
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control38
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control38()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 15, hidden; FormCode is a data key and the sort field for the
				// FollowupLabel column.
				__ctrl.DataField = "FormCode";
				__ctrl.Visible = false;
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control39
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control39()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 16, hidden; AssociateTreatmentCode is a data key.
				__ctrl.DataField = "AssociateTreatmentCode";
				__ctrl.Visible = false;
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control40
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private System.Web.UI.WebControls.BoundField __BuildControl__control40()
			{
				System.Web.UI.WebControls.BoundField __ctrl;
				__ctrl = new System.Web.UI.WebControls.BoundField();
				// Column 17, hidden; DestinationKey is a data key.
				__ctrl.DataField = "DestinationKey";
				__ctrl.Visible = false;
				return __ctrl;
			}
		
			/// <summary>
			/// __BuildControl__control8
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control8(System.Web.UI.WebControls.DataControlFieldCollection __ctrl)
			{
			
				// Fields are added in index order: 0 form button, 1 follow-up date, 2 patient, 3
				// follow-up label, 4 status, 5 destination, 6 last update, 7 source, 8 initial
				// source, 9 RetardNumber, 10 checkbox, 11 to 17 hidden fields. Code that reads
				// row.Cells by position depends on this order.
				System.Web.UI.WebControls.TemplateField __ctrl1 = this.__BuildControl__control9();
				__ctrl.Add(__ctrl1);
			
				System.Web.UI.WebControls.BoundField __ctrl2 = this.__BuildControl__control13();
				__ctrl.Add(__ctrl2);
			
				System.Web.UI.WebControls.BoundField __ctrl3 = this.__BuildControl__control14();
				__ctrl.Add(__ctrl3);
			
				System.Web.UI.WebControls.BoundField __ctrl4 = this.__BuildControl__control16();
				__ctrl.Add(__ctrl4);
			
				System.Web.UI.WebControls.BoundField __ctrl5 = this.__BuildControl__control18();
				__ctrl.Add(__ctrl5);
			
				System.Web.UI.WebControls.BoundField __ctrl6 = this.__BuildControl__control20();
				__ctrl.Add(__ctrl6);
			
				System.Web.UI.WebControls.BoundField __ctrl7 = this.__BuildControl__control22();
				__ctrl.Add(__ctrl7);
			
				System.Web.UI.WebControls.BoundField __ctrl8 = this.__BuildControl__control24();
				__ctrl.Add(__ctrl8);
			
				System.Web.UI.WebControls.BoundField __ctrl9 = this.__BuildControl__control26();
				__ctrl.Add(__ctrl9);
			
				System.Web.UI.WebControls.BoundField __ctrl10 = this.__BuildControl__control28();
				__ctrl.Add(__ctrl10);
			
				// The checkbox template column comes right after RetardNumber as the last visible
				// column.
				System.Web.UI.WebControls.TemplateField __ctrl11 = this.__BuildControl__control30();
				__ctrl.Add(__ctrl11);
			
				// The seven hidden fields follow all the visible ones.
				System.Web.UI.WebControls.BoundField __ctrl12 = this.__BuildControl__control34();
				__ctrl.Add(__ctrl12);
			
				System.Web.UI.WebControls.BoundField __ctrl13 = this.__BuildControl__control35();
				__ctrl.Add(__ctrl13);
			
				System.Web.UI.WebControls.BoundField __ctrl14 = this.__BuildControl__control36();
				__ctrl.Add(__ctrl14);
			
				System.Web.UI.WebControls.BoundField __ctrl15 = this.__BuildControl__control37();
				__ctrl.Add(__ctrl15);
			
				System.Web.UI.WebControls.BoundField __ctrl16 = this.__BuildControl__control38();
				__ctrl.Add(__ctrl16);
			
				System.Web.UI.WebControls.BoundField __ctrl17 = this.__BuildControl__control39();
				__ctrl.Add(__ctrl17);
			
				System.Web.UI.WebControls.BoundField __ctrl18 = this.__BuildControl__control40();
				__ctrl.Add(__ctrl18);
			
			}
		
			/// <summary>
			/// __BuildControl__control41
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControl__control41(System.Web.UI.WebControls.TableItemStyle __ctrl)
			{
				// Header cells get the ms-formlabel and FixedHeader classes and left alignment.
				__ctrl.CssClass = "ms-formlabel FixedHeader";
				__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
			}
		
			/// <summary>
			/// GVFollowUpsManagment
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private AnthemExtensions.GridView __BuildControlGVFollowUpsManagment()
			{
				AnthemExtensions.GridView __ctrl;
				// Stored in the GVFollowUpsManagment field, where the inherited handlers bind and
				// page it.
				this.GVFollowUpsManagment = __ctrl = new AnthemExtensions.GridView();
				__ctrl.ApplyStyleSheetSkin(this.Page);
				__ctrl.ID = "GVFollowUpsManagment";
				// Paging is on but the built-in pager is hidden, so the grid shows no page links.
				// Changing pages has to happen by setting the grid's page index from code.
				__ctrl.PagerSettings.Visible = false;
				__ctrl.AllowPaging = true;
				__ctrl.AllowSorting = true;
				// Only the eighteen fields added below are shown; no columns are made from the
				// data source.
				__ctrl.AutoGenerateColumns = false;
				// Seven values per row are kept in DataKeys, in this order from ActionCode to
				// FollowupLabel. Each named field must exist in the bound data, or data binding
				// fails.
				__ctrl.DataKeyNames = new string[] {"ActionCode", "PatientCode", "FormCode", "AssociateTreatmentCode", "FollowupStatusCode", "DestinationKey", "FollowupLabel"};
				// Row clicks use the library's single-click mode; selection changes reach the
				// SelectedIndexChanging handler wired below.
				__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.SingleClick;
				// 1714px, matching PnllFilter, wider than the 974px div that holds both.
				__ctrl.Width = new System.Web.UI.WebControls.Unit(1714D, System.Web.UI.WebControls.UnitType.Pixel);
				// Columns must be added before the grid is data bound; the header style is set
				// after them.
				__BuildControl__control8(__ctrl.Columns);
				__BuildControl__control41(__ctrl.HeaderStyle);
				// Per-row work after binding goes to GVFollowUpsManagment_RowDataBound.
				__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVFollowUpsManagment_RowDataBound);
				__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVFollowUpsManagment_SelectedIndexChanging);
				// Header clicks pass each column's SortExpression to GVFollowUpsManagment_Sorting.
				__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVFollowUpsManagment_Sorting);
				return __ctrl;
			}
		
			/// <summary>
			/// BuildControlTree
			/// </summary>
			[System.Diagnostics.DebuggerNonUserCode]
			private void __BuildControlTree(modules_projects_controls_callcentermanagement_ascx __ctrl)
			{
				// The toolbar panel is added first and outside the scrolling div, so it stays in
				// place while the div's content scrolls.
				Anthem.Panel __ctrl1 = this.__BuildControlPnlMenuActionPlan();
				// __ctrl is this control itself, passed in by FrameworkInitialize; children are
				// appended to it in render order.
				System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
				
				__parser.AddParsedSubObject(__ctrl1);
				// Opens a div 974px wide and 147px tall with overflow auto, so the 1714px filter
				// row and grid scroll inside it. Every scroll calls the client function
				// setScrollPos1.
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
<div id=""div1"" style=""OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 147px; BORDER-BOTTOM-STYLE: none""  onscroll=""setScrollPos1();"">
"));
				
				// The filter row goes inside the div directly above the grid, so both move
				// together when scrolled sideways.
				Anthem.Panel __ctrl2 = this.__BuildControlPnllFilter();
				__parser.AddParsedSubObject(__ctrl2);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
"));
				
				// The grid is the last child inside the div; the closing div tag follows in the
				// final literal.
				AnthemExtensions.GridView __ctrl3 = this.__BuildControlGVFollowUpsManagment();
				__parser.AddParsedSubObject(__ctrl3);
				__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
</div>"));
				
			}
		
			[System.Diagnostics.DebuggerNonUserCode]
			protected override void FrameworkInitialize()
			{
				// The base initialization runs first. The string resource pointer is then set from
				// the static field before the tree is built. The constructor has already run by
				// this point, so __stringResource has been read.
				base.FrameworkInitialize();
					this.SetStringResourcePointer(modules_projects_controls_callcentermanagement_ascx.__stringResource, 0);
				// Builds the whole tree and fills every control field. Inherited code that touches
				// those fields depends on this having run.
				__BuildControlTree(this);
				}
		
		/// <summary>
		/// Static, so the flag is shared by all instances in the application domain.
		/// </summary>
		private static bool __initialized = false;
        /// <summary>
        /// Holds the string resource read by the first constructor and reused by later instances in
        /// FrameworkInitialize.
        /// </summary>
        private static object __stringResource;
			#endregion

        #region - Constructor -

            [System.Diagnostics.DebuggerNonUserCode]
            public modules_projects_controls_callcentermanagement_ascx()
            {
                // Sets the control's app-relative path, against which relative URLs inside the
                // control are resolved.
                this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/CallCenterManagement.ascx";
                // Only an instance that finds the flag false reads the resource; once it is set to
                // true, later instances reuse the stored object.
                if ((global::ASP.modules_projects_controls_callcentermanagement_ascx.__initialized == false))
                {
                    global::ASP.modules_projects_controls_callcentermanagement_ascx.__stringResource = this.ReadStringResource();
                    global::ASP.modules_projects_controls_callcentermanagement_ascx.__initialized = true;
                }
            }

       #endregion
    }
}
