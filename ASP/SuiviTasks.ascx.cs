/*
 * Builds the complete control tree of a user control showing a task grid and a data-error grid,
 * and leaves all behaviour to event handlers of the class it inherits. FrameworkInitialize calls
 * __BuildControlTree, which adds four Anthem panels in order: a header strip of a check box and
 * three label pairs; a toolbar of image buttons, status labels, a two-option radio list and a
 * hidden menu; a scrolling area with a filter row and the task grid; and a hidden scrolling area
 * with its own filter row and the error grid. Each builder method creates one control, stores it
 * in an inherited field, applies the page's stylesheet skin, sets fixed properties and wires
 * events, then returns it to its parent builder. The parent interleaves it with literal HTML, so
 * call order is render order.
 */
namespace ASP {
    using System;
    
    
    /// <summary>
    /// Concrete control class: the constructor fixes its virtual path and FrameworkInitialize fills
    /// it with children. The fields it assigns (ChkLunchActivity, GVTask and the rest) and the
    /// handlers it wires are inherited, because none is declared here; renaming one in the base
    /// class stops the matching assignment or += here from compiling.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_interfaces_controls_suivitasks_ascx : Modules.Interfaces.Controls.Modules_Interfaces_Controls_SuiviTasks {
        
        /// <summary>
        /// Static, so one value is shared by every instance in the application domain; the first
        /// constructor call sets it to true and nothing resets it. The constructor's own test is
        /// the only place this class reads it.
        /// </summary>
        private static bool __initialized;

        /// <summary>
        /// Sets the app-relative path before any child exists, so relative URLs this control
        /// resolves (for example through ResolveUrl) are taken against
        /// ~/Modules/Interfaces/Controls/ rather than the hosting page's folder. The flag test runs
        /// on every construction, but only the first construction writes to it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        public modules_interfaces_controls_suivitasks_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Interfaces/Controls/SuiviTasks.ascx";
            if ((global::ASP.modules_interfaces_controls_suivitasks_ascx.__initialized == false)) {
                global::ASP.modules_interfaces_controls_suivitasks_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the check box for the first header cell. No SkinID is set, so ApplyStyleSheetSkin
        /// uses the theme's default skin for this control type if one exists, and the Verdana 11 px
        /// font set afterwards overrides any font from that skin. AutoCallBack makes every tick or
        /// untick raise CheckedChanged at once through an Anthem callback instead of waiting for a
        /// form post, and that event reaches ChkActivityFlag_OnCheckedChanged, a handler whose name
        /// differs from the control's.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.CheckBox __BuildControlChkLunchActivity() {
            global::Anthem.CheckBox @__ctrl;
            @__ctrl = new global::Anthem.CheckBox();
            // The field is assigned before any configuration, so handlers and page code reach this
            // exact instance through ChkLunchActivity whichever property they read.
            this.ChkLunchActivity = @__ctrl;
            // Called before the explicit assignments below, so skin values are applied first and
            // those assignments override them; calling it after them would let the skin overwrite
            // the font and callback settings.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkLunchActivity";
            global::System.Web.UI.WebControls.FontInfo @__ctrl1;
            // Font hands back the control's own FontInfo object, so setting Names on this
            // reference changes the check box's font directly rather than a copy.
            @__ctrl1 = @__ctrl.Font;
            @__ctrl1.Names = new string[] {
                    "Verdana"};
            // 11 px, given as a pixel Unit wrapped in a FontUnit, so the browser gets a fixed
            // pixel size instead of a relative one such as small.
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoCallBack = true;
            @__ctrl.CheckedChanged += new System.EventHandler(this.ChkActivityFlag_OnCheckedChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Title half of the first label pair; it and the data label after it share the 350 px
        /// second header cell. SkinID is set before ApplyStyleSheetSkin because the skin is looked
        /// up by that ID at the moment of the call; setting it afterwards would leave the control
        /// unskinned.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblTransfertDate() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblTransfertDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTransfertDate";
            // Empty on first render, so the cell shows nothing until code assigns
            // LblTransfertDate.Text.
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data half of the first pair, skinned LblDetailData so it can look different from the
        /// LblDetailTitle title beside it. Like the other five header labels it is a plain
        /// System.Web Label, not an Anthem one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblDataTransfertDate() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDataTransfertDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataTransfertDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Title half of the second pair, placed in the third header cell, 350 px wide; same skin
        /// and empty starting text as LblTransfertDate.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblLunch() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblLunch = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLunch";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data half of the second pair, rendered right after LblLunch in the same cell, separated
        /// only by a line break and spaces in the literal HTML.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblDataLunch() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDataLunch = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataLunch";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Title half of the third pair, in the narrower 150 px fourth header cell; longer text
        /// here wraps sooner than in the two 350 px cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblReturn() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblReturn = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblReturn";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Data half of the third pair and the last control added to the header strip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblDataReturn() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDataReturn = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataReturn";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Header strip: a 972 x 30 px panel holding a one-row table whose cells are 100 px (check
        /// box), 350 px (LblTransfertDate pair), 350 px (LblLunch pair), 150 px (LblReturn pair)
        /// and an empty 10 px cell, together 960 px inside a 970 px table. Literal HTML opens and
        /// closes each cell around the controls, so moving a control to another cell means moving
        /// its AddParsedSubObject call between the matching literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Panel __BuildControlPnlExecutionTasks() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlExecutionTasks = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlExecutionTasks";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(972D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(30D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Through IParserAccessor, AddParsedSubObject appends each object to the panel's
            // Controls collection in call order. The literal fragments break off in the middle of
            // the table markup, so each one needs the ones around it to form valid HTML; dropping
            // or reordering a single literal breaks the table.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and its first cell; this first cell is closed by the literal after
            // the check box.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 970px; he" +
                        "ight: 30px\">\r\n        <tr>\r\n            <td style=\"width: 100px\" align=\"left\">" +
                        "\r\n                "));
            global::Anthem.CheckBox @__ctrl1;
            @__ctrl1 = this.__BuildControlChkLunchActivity();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 350px\" align=\"left\">\r\n                "));
            global::System.Web.UI.WebControls.Label @__ctrl2;
            @__ctrl2 = this.__BuildControlLblTransfertDate();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                "));
            global::System.Web.UI.WebControls.Label @__ctrl3;
            @__ctrl3 = this.__BuildControlLblDataTransfertDate();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 350px\" align=\"left\">\r\n                "));
            global::System.Web.UI.WebControls.Label @__ctrl4;
            @__ctrl4 = this.__BuildControlLblLunch();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                "));
            global::System.Web.UI.WebControls.Label @__ctrl5;
            @__ctrl5 = this.__BuildControlLblDataLunch();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 150px\" align=\"left\">\r\n                "));
            global::System.Web.UI.WebControls.Label @__ctrl6;
            @__ctrl6 = this.__BuildControlLblReturn();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                "));
            global::System.Web.UI.WebControls.Label @__ctrl7;
            @__ctrl7 = this.__BuildControlLblDataReturn();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the last data cell, adds the empty 10 px right-aligned cell, and ends the row
            // and the table opened in the first literal.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n             <td style=\"width: 10px\" align=\"right\"></td>\r\n        </tr>\r\n    " +
                        "</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// First toolbar button; its click goes to ImgBtnExport_Click. No ImageUrl is set here, so
        /// the picture and look come only from the ImgBtnExport skin, and the button would show no
        /// image if the theme lacked that skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnExport() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// ImgBtnDebut, ImgBtnPrevPage, ImgBtnPrés, ImgBtnSuiv, ImgBtnNextPage and ImgBtnFin are
        /// built the same way, each wired to its own same-named _Click handler. None of them sets
        /// AutoUpdateAfterCallBack, unlike ImgBtnExec.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnDebut() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The SkinID here, ImgBtnPagePrés, differs from the control ID ImgBtnPrevPage; skins are
        /// matched on the SkinID string exactly as written, so a skin entry has to carry this
        /// spelling.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnPrevPage() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Field, control ID and SkinID are all ImgBtnPrés, accented letter included, and the
        /// handler name ImgBtnPrés_Click carries it too; renaming has to change all four together.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnPrés() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same pattern as its neighbours; ID, field, skin and handler all use ImgBtnSuiv.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnSuiv() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Control ID ImgBtnNextPage but SkinID ImgBtnPAgeSuiv, capitalisation included; the skin
        /// entry has to use that exact string for the image to appear.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnNextPage() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Last of the seven buttons in the 248 px toolbar cell; the literal right after it closes
        /// that cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFin() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Anthem label in the toolbar's second cell: white 10 px text over the LblStandard skin.
        /// AutoUpdateAfterCallBack makes Anthem send it back to the browser after every callback,
        /// so text set while a callback handler runs shows up without a full postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Label __BuildControlLblStatus() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The explicit size and colour come after ApplyStyleSheetSkin, so they win over
            // whatever LblStandard defines for these properties.
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Fixed 10 px label with empty text, placed between LblStatus and LblNbrItem in render
        /// order; same styling and callback refresh as LblStatus, so text written to it during a
        /// callback is shown as well.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Label __BuildControlLblSeparator() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Third toolbar label, same styling as LblStatus and also refreshed after each callback;
        /// it starts with no text set here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Label __BuildControlLblNbrItem() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// First radio option: value ERROR with display text Erreurs. RbtType.SelectedValue yields
        /// ERROR or TASK, never the display text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.ListItem __BuildControl__control3() {
            global::System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "ERROR";
            @__ctrl.Text = "Erreurs";
            return @__ctrl;
        }
        
        /// <summary>
        /// Second option, value TASK with display text Tâches.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.ListItem __BuildControl__control4() {
            global::System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "TASK";
            // Makes TASK the checked option on first render. That matches the starting panels:
            // PnlPlanificationTasks is built visible and PnlDataErrors hidden, so the option shown
            // and the grid shown agree before any user action.
            @__ctrl.Selected = true;
            @__ctrl.Text = "Tâches";
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the radio list in order, ERROR at index 0 and TASK at index 1, so SelectedIndex 1
        /// means TASK; swapping these Add calls swaps the indexes of the two values.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control2(global::System.Web.UI.WebControls.ListItemCollection __ctrl) {
            global::System.Web.UI.WebControls.ListItem @__ctrl1;
            @__ctrl1 = this.__BuildControl__control3();
            __ctrl.Add(@__ctrl1);
            global::System.Web.UI.WebControls.ListItem @__ctrl2;
            @__ctrl2 = this.__BuildControl__control4();
            __ctrl.Add(@__ctrl2);
        }
        
        /// <summary>
        /// Two-option list shown inline: Flow layout renders the items without a surrounding table
        /// and Horizontal direction puts them side by side, so they fit in the same cell as the
        /// status labels. AutoCallBack raises SelectedIndexChanged through an Anthem callback as
        /// soon as the other option is picked, and RbtType_SelectedIndexChanged handles it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.RadioButtonList __BuildControlRbtType() {
            global::Anthem.RadioButtonList @__ctrl;
            @__ctrl = new global::Anthem.RadioButtonList();
            this.RbtType = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtType";
            @__ctrl.Font.Bold = true;
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.AutoCallBack = true;
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            global::System.Web.UI.WebControls.FontInfo @__ctrl1;
            @__ctrl1 = @__ctrl.Font;
            // Lower-case verdana, unlike the Verdana on ChkLunchActivity; CSS matches font family
            // names without regard to case, so both reach the same font.
            @__ctrl1.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            // Adds the ERROR and TASK items into the list's own Items collection; the starting
            // selection comes from the Selected flag set on the TASK item.
            this.__BuildControl__control2(@__ctrl.Items);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtType_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Refresh button in the toolbar's right-hand 25 px cell, skinned ImgBtnSqlRefresh and
        /// wired to ImgBtnExec_Click. It is the only toolbar button with AutoUpdateAfterCallBack,
        /// so changes made to it during a callback, such as to Enabled or Visible, reach the
        /// browser.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnExec() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnExec = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSqlRefresh";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExec";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExec_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// skmMenu menu built hidden. A control with Visible false renders no HTML, so nothing of
        /// the menu shows until code sets Visible to true; MnuTasks_MenuItemClick is wired now so
        /// it is ready once that happens.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::skmMenu.Menu __BuildControlMnuTasks() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            this.MnuTasks = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuTasks";
            @__ctrl.Visible = false;
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuTasks_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Toolbar: a 972 x 20 px right-aligned panel whose one-row table has three cells, a 248 px
        /// cell with the export button and six navigation buttons, an unsized cell with LblStatus,
        /// LblSeparator, LblNbrItem and RbtType, and a 25 px right-aligned cell with ImgBtnExec and
        /// the hidden menu. The unsized middle cell takes what is left, 972 - 248 - 25 = 699 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Panel __BuildControlPnlPlanificationsTasksMenu() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlPlanificationsTasksMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPlanificationsTasksMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(972D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 972p" +
                        "x;height: 20px;\">\r\n        <tr>\r\n            <td style=\"height: 20px;width" +
                        ":248px\" valign=\"middle\" align=\"left\">\r\n            "));
            global::Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl5;
            @__ctrl5 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl7;
            @__ctrl7 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the button cell and opens the middle cell; the leading spaces only add
            // whitespace inside the cell, and the cell's 22 px height sits inside a table styled
            // 20 px high.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("                </td>\r\n            <td style=\"height: 22px;\" valign=\"to" +
                        "p\" align=\"left\">\r\n            "));
            global::Anthem.Label @__ctrl8;
            @__ctrl8 = this.__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.Label @__ctrl9;
            @__ctrl9 = this.__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.Label @__ctrl10;
            @__ctrl10 = this.__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.RadioButtonList @__ctrl11;
            @__ctrl11 = this.__BuildControlRbtType();
            @__parser.AddParsedSubObject(@__ctrl11);
            // Ends the middle cell and opens the narrow right-aligned cell that holds the refresh
            // button and the menu.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td align=\"right\" style=\"height: 20" +
                        "px;width:25px\">\r\n                 "));
            global::Anthem.ImageButton @__ctrl12;
            @__ctrl12 = this.__BuildControlImgBtnExec();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                "));
            global::skmMenu.Menu @__ctrl13;
            @__ctrl13 = this.__BuildControlMnuTasks();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// First box of the task filter row, 134 px. With its 20 px button cell it spans 154 px,
        /// the width of the Type (LunchLabel) column of GVTask.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFilterLaunchCode() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterLaunchCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterLaunchCode";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(134D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the first filter box. All five buttons of this row, ImgBtnFilter0 to
        /// ImgBtnFilter4, attach ImgBtnFilter1_Click, so one handler serves the whole task filter
        /// row and only its sender argument tells which button was clicked.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter0() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter0 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter0";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Second filter box, 230 px; plus its button cell it spans 250 px, the width of the Label
        /// (TaskLabel) column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFilterTaskLabel() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterTaskLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterTaskLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(230D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the TaskLabel filter box, the one whose name matches the shared handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Third filter box, 130 px; plus its button cell it spans 150 px, the width of the Project
        /// (ProjectCode) column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFilterProjectCode() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterProjectCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterProjectCode";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter2() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fourth filter box, 230 px; plus its button cell it spans 250 px, the width of the
        /// OtherCode column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFilterOtherCode() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterOtherCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterOtherCode";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(230D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter3() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fifth filter box, with no width set here; its cell has none either, just as the
        /// OriginalLastUpdate column has no item width, so both sizes come from the skin and the
        /// table layout.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFilterOriginalLastUpdate() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterOriginalLastUpdate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterOriginalLastUpdate";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter4() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Task filter row: a white 974 x 20 px panel, as wide as GVTask, holding box-and-button
        /// pairs in the same order as the grid's visible columns. The first four pairs take 134+20,
        /// 230+20, 130+20 and 230+20 px, 804 px in all, equal to the Type, Label, Project and
        /// OtherCode widths 154+250+150+250; resizing a grid column without its filter cell breaks
        /// that match.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Panel __BuildControlPnlFilter() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the filter table and its first 134 px cell; every later literal closes one
            // cell and opens the next, so the pairs stay in column order.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r" +
                        "\n        <tr>\r\n          <td style=\"width: 134px; height: 20px\">\r\n           " +
                        " "));
            global::AnthemExtensions.FilterTextBox @__ctrl1;
            @__ctrl1 = this.__BuildControlTxtFilterLaunchCode();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n         <td valign=\"middle\" style=\"width: 20p" +
                        "x\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBtnFilter0();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 230px; height: 20px\">" +
                        "\r\n            "));
            global::AnthemExtensions.FilterTextBox @__ctrl3;
            @__ctrl3 = this.__BuildControlTxtFilterTaskLabel();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" style=\"width: 20p" +
                        "x\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n        \r\n         <td style=\"width: 130px; height:" +
                        " 20px\">\r\n            "));
            global::AnthemExtensions.FilterTextBox @__ctrl5;
            @__ctrl5 = this.__BuildControlTxtFilterProjectCode();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" style=\"width: 20p" +
                        "x\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td Width=\"230px\" style=\"height: 20" +
                        "px\">\r\n            "));
            global::AnthemExtensions.FilterTextBox @__ctrl7;
            @__ctrl7 = this.__BuildControlTxtFilterOtherCode();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" style=\"width: 20p" +
                        "x\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl8;
            @__ctrl8 = this.__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"height: 20px\">\r\n            "));
            global::AnthemExtensions.FilterTextBox @__ctrl9;
            @__ctrl9 = this.__BuildControlTxtFilterOriginalLastUpdate();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" style=\"width: 20p" +
                        "x\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl10;
            @__ctrl10 = this.__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n</tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Item width for the Type column: 154 px, the TxtFilterLaunchCode box (134) plus its 20 px
        /// button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control7(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(154D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// First task column: shows LunchLabel under the header Type and sorts by the same field,
        /// so clicking that header raises GVTask's Sorting with SortExpression LunchLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control6() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "LunchLabel";
            @__ctrl.SortExpression = "LunchLabel";
            @__ctrl.HeaderText = "Type";
            this.__BuildControl__control7(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// 250 px for the Label column, the 230 px TxtFilterTaskLabel box plus its 20 px button
        /// cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control9(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(250D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Second column: TaskLabel shown under the header Label and sorted by TaskLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control8() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "TaskLabel";
            @__ctrl.SortExpression = "TaskLabel";
            @__ctrl.HeaderText = "Label";
            this.__BuildControl__control9(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// 150 px for the Project column, the 130 px TxtFilterProjectCode box plus 20.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control11(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Third column: ProjectCode under the header Project; ProjectCode is also the first data
        /// key of the grid.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control10() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ProjectCode";
            @__ctrl.SortExpression = "ProjectCode";
            @__ctrl.HeaderText = "Project";
            this.__BuildControl__control11(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// 250 px for the OtherCode column, the 230 px TxtFilterOtherCode box plus 20.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control13(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(250D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Fourth column: OtherCode, with a header text identical to the field name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control12() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "OtherCode";
            @__ctrl.HeaderText = "OtherCode";
            @__ctrl.SortExpression = "OtherCode";
            this.__BuildControl__control13(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fifth and last visible column, OriginalLastUpdate. It has no item width, so it gets the
        /// rest of the 974 px grid after the 804 px of fixed columns, about 170 px, as far as the
        /// table layout allows.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control14() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "OriginalLastUpdate";
            @__ctrl.HeaderText = "OriginalLastUpdate";
            @__ctrl.SortExpression = "OriginalLastUpdate";
            return @__ctrl;
        }
        
        /// <summary>
        /// 0 px item width for the hidden LunchCode column; it matters only if the column is ever
        /// made visible.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control16(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(0D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Hidden LunchCode column: Visible false keeps it out of the rendered table. LunchCode is
        /// also listed in DataKeyNames, so handlers can read it from GVTask.DataKeys without this
        /// column showing.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control15() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "LunchCode";
            @__ctrl.Visible = false;
            this.__BuildControl__control16(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control18(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(0D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Hidden TaskCode column built like the LunchCode one; TaskCode is the third data key.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control17() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "TaskCode";
            @__ctrl.Visible = false;
            this.__BuildControl__control18(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the seven task columns in display order, so Columns[0] is Type and Columns[5] and
        /// Columns[6] are the hidden LunchCode and TaskCode; cell indexes within a row follow the
        /// same order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control5(global::System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            global::System.Web.UI.WebControls.BoundField @__ctrl1;
            @__ctrl1 = this.__BuildControl__control6();
            __ctrl.Add(@__ctrl1);
            global::System.Web.UI.WebControls.BoundField @__ctrl2;
            @__ctrl2 = this.__BuildControl__control8();
            __ctrl.Add(@__ctrl2);
            global::System.Web.UI.WebControls.BoundField @__ctrl3;
            @__ctrl3 = this.__BuildControl__control10();
            __ctrl.Add(@__ctrl3);
            global::System.Web.UI.WebControls.BoundField @__ctrl4;
            @__ctrl4 = this.__BuildControl__control12();
            __ctrl.Add(@__ctrl4);
            global::System.Web.UI.WebControls.BoundField @__ctrl5;
            @__ctrl5 = this.__BuildControl__control14();
            __ctrl.Add(@__ctrl5);
            global::System.Web.UI.WebControls.BoundField @__ctrl6;
            @__ctrl6 = this.__BuildControl__control15();
            __ctrl.Add(@__ctrl6);
            global::System.Web.UI.WebControls.BoundField @__ctrl7;
            @__ctrl7 = this.__BuildControl__control17();
            __ctrl.Add(@__ctrl7);
        }
        
        /// <summary>
        /// Header style shared in shape with the error grid: left-aligned text and the CSS classes
        /// ms-formlabel and FixedHeader, which come from the page's stylesheets.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control19(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            __ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Task grid, 974 px wide, holding the seven declared columns and the header style; its row
        /// binding, sorting and selection all go to GVTask_ handlers of the inherited class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.GridView __BuildControlGVTask() {
            global::AnthemExtensions.GridView @__ctrl;
            @__ctrl = new global::AnthemExtensions.GridView();
            this.GVTask = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVTask";
            // Paging is on but the pager row is hidden, so the grid shows one page of rows with no
            // built-in page links; changing pages has to go through code that sets PageIndex.
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            // Stores these four values for every bound row, in this order, so
            // GVTask.DataKeys[i].Values[0] is ProjectCode and Values[3] is LunchCode; a row is
            // identified by all four together.
            @__ctrl.DataKeyNames = new string[] {
                    "ProjectCode",
                    "OtherCode",
                    "TaskCode",
                    "LunchCode"};
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Only the seven declared columns appear, whatever other fields the data source
            // carries.
            @__ctrl.AutoGenerateColumns = false;
            // AnthemExtensions property set to OnSelectedIndexChanging; SelectedIndexChanging is
            // also the selection event wired below, to GVTask_SelectedIndexChanging.
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.OnSelectedIndexChanging;
            this.__BuildControl__control5(@__ctrl.Columns);
            this.__BuildControl__control19(@__ctrl.HeaderStyle);
            // Handlers are attached after the columns exist; RowDataBound fires once per row as
            // the grid binds, with cells in the column order above.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVTask_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVTask_Sorting);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVTask_SelectedIndexChanging);
            return @__ctrl;
        }
        
        /// <summary>
        /// Task area, visible from the start: a 972 x 200 px panel wrapping div0, which has
        /// overflow auto and a 210 px height, so the filter row and GVTask scroll inside it. The
        /// 974 px filter row and grid are 2 px wider than div0.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Panel __BuildControlPnlPlanificationTasks() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlPlanificationTasks = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPlanificationTasks";
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(972D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(200D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // The id div0 and the function name setScrollPos0 appear here only inside literal
            // text; renaming either one needs the same change in the client script that defines
            // and uses them. setScrollPos0 runs on every scroll of the div.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<div id=\"div0\" style=\"OVERFLOW: auto; WIDTH: 972px; BORDER-TOP-STYLE: no" +
                        "ne; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 210px; BORDER-BO" +
                        "TTOM-STYLE: none\"  onscroll=\"setScrollPos0();\">\r\n"));
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::AnthemExtensions.GridView @__ctrl2;
            @__ctrl2 = this.__BuildControlGVTask();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</div>    \r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// First box of the error filter row, 505 px wide, in a 505 px cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFilterErrorLabel() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterErrorLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterErrorLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(505D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the ErrorLabel box. The three buttons of this row, ImgBtnFilter10 to
        /// ImgBtnFilter12, attach ImgBtnFilter10_Click, a different handler from the task filter
        /// row's.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter10() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter10 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter10";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter10_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Second error filter box, 80 px; with its 20 px button cell it spans 100 px, the width of
        /// the ErrorCount column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFilterErrorCount() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterErrorCount = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterErrorCount";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the ErrorCount box, sharing ImgBtnFilter10_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter11() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter11 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter11";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter10_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Third error filter box, 1460 px wide in a 1460 px cell; the Request column it sits above
        /// is 1500 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFilterRequestg() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterRequestg = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterRequestg";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1460D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Last error filter button, sharing ImgBtnFilter10_Click with the other two.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter12() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter12 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter12";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter10_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Error filter row: a white panel 1400 px wide and 20 px high with three box-and-button
        /// pairs. Its cells add up to 505+20+80+20+1460+20 = 2105 px, against the 2100 px of
        /// GVDataErrors below it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Panel __BuildControlPnlFilterDataErrors() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlFilterDataErrors = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilterDataErrors";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1400D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r" +
                        "\n        <tr>\r\n          <td style=\"width: 505px; height: 20px\">\r\n           " +
                        " "));
            global::AnthemExtensions.FilterTextBox @__ctrl1;
            @__ctrl1 = this.__BuildControlTxtFilterErrorLabel();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n         <td valign=\"middle\" style=\"width: 20p" +
                        "x\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBtnFilter10();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 80px; height: 20px\">" +
                        "\r\n            "));
            global::AnthemExtensions.FilterTextBox @__ctrl3;
            @__ctrl3 = this.__BuildControlTxtFilterErrorCount();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" style=\"width: 20p" +
                        "x\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.__BuildControlImgBtnFilter11();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n        \r\n         <td style=\"width: 1460px; height:" +
                        " 20px\">\r\n            "));
            global::AnthemExtensions.FilterTextBox @__ctrl5;
            @__ctrl5 = this.__BuildControlTxtFilterRequestg();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" style=\"width: 20p" +
                        "x\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.__BuildControlImgBtnFilter12();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n</tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Centred 16 px cells for the error image column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control22(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(16D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// First error column: one image per row whose URL is read from the ErrorImageURL field.
        /// Its header sorts by ErrorFlag, a different field, so clicking it raises GVDataErrors'
        /// Sorting with ErrorFlag as the sort expression.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.ImageField __BuildControl__control21() {
            global::System.Web.UI.WebControls.ImageField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageField();
            @__ctrl.DataImageUrlField = "ErrorImageURL";
            @__ctrl.SortExpression = "ErrorFlag";
            @__ctrl.HeaderText = "Error";
            this.__BuildControl__control22(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// 10 px item width for the column built just below.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control24(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Column with only a 10 px item width and no DataField, header text or sort expression;
        /// with no sort expression its header is not rendered as a sort link.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control23() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this.__BuildControl__control24(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// 484 px for the ErrorLabel column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control26(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(484D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// ErrorLabel under the header Label, sortable by ErrorLabel; ErrorLabel is also the second
        /// data key of the grid.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control25() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ErrorLabel";
            @__ctrl.SortExpression = "ErrorLabel";
            @__ctrl.HeaderText = "Label";
            this.__BuildControl__control26(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// 100 px for the ErrorCount column, the 80 px TxtFilterErrorCount box plus its 20 px
        /// button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control28(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// ErrorCount shown and sorted under the header ErrorCount.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control27() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ErrorCount";
            @__ctrl.SortExpression = "ErrorCount";
            @__ctrl.HeaderText = "ErrorCount";
            this.__BuildControl__control28(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// 1500 px for the Request column, the widest of the error grid.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control30(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(1500D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Last error column: Request under the header Request; Request is also the first data key.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::System.Web.UI.WebControls.BoundField __BuildControl__control29() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Request";
            @__ctrl.SortExpression = "Request";
            @__ctrl.HeaderText = "Request";
            this.__BuildControl__control30(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the five error columns in display order: image, 10 px column, ErrorLabel,
        /// ErrorCount, Request. Their fixed widths add up to 16+10+484+100+1500 = 2110 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control20(global::System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            global::System.Web.UI.WebControls.ImageField @__ctrl1;
            @__ctrl1 = this.__BuildControl__control21();
            __ctrl.Add(@__ctrl1);
            global::System.Web.UI.WebControls.BoundField @__ctrl2;
            @__ctrl2 = this.__BuildControl__control23();
            __ctrl.Add(@__ctrl2);
            global::System.Web.UI.WebControls.BoundField @__ctrl3;
            @__ctrl3 = this.__BuildControl__control25();
            __ctrl.Add(@__ctrl3);
            global::System.Web.UI.WebControls.BoundField @__ctrl4;
            @__ctrl4 = this.__BuildControl__control27();
            __ctrl.Add(@__ctrl4);
            global::System.Web.UI.WebControls.BoundField @__ctrl5;
            @__ctrl5 = this.__BuildControl__control29();
            __ctrl.Add(@__ctrl5);
        }
        
        /// <summary>
        /// Same header style as the task grid: left-aligned with classes ms-formlabel and
        /// FixedHeader.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control31(global::System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            __ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Error grid, built like GVTask: paging on with the pager row hidden, sorting on, declared
        /// columns only, and its own GVDataErrors_ handlers for row binding, sorting and selection.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.GridView __BuildControlGVDataErrors() {
            global::AnthemExtensions.GridView @__ctrl;
            @__ctrl = new global::AnthemExtensions.GridView();
            this.GVDataErrors = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVDataErrors";
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            // Two keys per row, Request then ErrorLabel, so DataKeys[i].Values[0] is Request.
            @__ctrl.DataKeyNames = new string[] {
                    "Request",
                    "ErrorLabel"};
            // 2100 px, far wider than the 972 px div1 around it, so the error grid scrolls
            // sideways inside that div.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(2100D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.OnSelectedIndexChanging;
            this.__BuildControl__control20(@__ctrl.Columns);
            this.__BuildControl__control31(@__ctrl.HeaderStyle);
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVDataErrors_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVDataErrors_Sorting);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVDataErrors_SelectedIndexChanging);
            return @__ctrl;
        }
        
        /// <summary>
        /// Error area: same shape as the task area, a 972 x 200 px panel wrapping div1, 210 px high
        /// with overflow auto, whose onscroll calls setScrollPos1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Panel __BuildControlPnlDataErrors() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlDataErrors = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDataErrors";
            // Starts hidden, so neither div1 nor the error grid is rendered on first load; only
            // the task area shows, matching the preselected TASK option.
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(972D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(200D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 972px; BORDER-TOP-STYLE: no" +
                        "ne; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 210px; BORDER-BO" +
                        "TTOM-STYLE: none\"  onscroll=\"setScrollPos1();\">\r\n"));
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlFilterDataErrors();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::AnthemExtensions.GridView @__ctrl2;
            @__ctrl2 = this.__BuildControlGVDataErrors();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</div> \r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills this control with its four panels in render order: header strip, toolbar, task
        /// area and error area, separated by newline literals. Each panel builder in turn builds
        /// its own children, so the whole tree exists once this method returns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(global::ASP.modules_interfaces_controls_suivitasks_ascx __ctrl) {
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlExecutionTasks();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl2;
            @__ctrl2 = this.__BuildControlPnlPlanificationsTasksMenu();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl3;
            @__ctrl3 = this.__BuildControlPnlPlanificationTasks();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl4;
            @__ctrl4 = this.__BuildControlPnlDataErrors();
            @__parser.AddParsedSubObject(@__ctrl4);
        }
        
        /// <summary>
        /// The framework calls this before the control's Init event. base.FrameworkInitialize runs
        /// first and then the tree is built, so every inherited field set by the builders holds its
        /// control by the time Init and Load handlers run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
