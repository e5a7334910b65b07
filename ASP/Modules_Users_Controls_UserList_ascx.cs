/*
 * Builds the control tree of the user-list control: a menu bar of image buttons, status labels and
 * a menu, then a scrolling div that holds a filter row and a users grid. FrameworkInitialize calls
 * __BuildControlTree, which calls one builder per region. Each builder creates its control, stores
 * it in the inherited field of the same name, applies the page's stylesheet skin, sets fixed
 * properties, wires events to handlers on the base class, and nests children with
 * AddParsedSubObject in render order. The grid's eleven columns come from
 * __BuildControl__control3, and its two button columns rebuild their buttons for every row through
 * template build methods. A string resource is read by the first construction and kept in static
 * fields that all instances share.
 */
using System.Data.SqlClient;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Resources;
using System.Web.Caching;
using Anthem;

namespace ASP
{
    /// <summary>
    /// Concrete type for UserList.ascx. It adds no event logic of its own: it only builds controls
    /// into the fields, and wires them to the handlers, that Modules_Users_Controls_UserList
    /// declares. Behaviour changes to clicks, sorting or binding belong in that base class, while
    /// layout, widths, skins and event wiring live here.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_controls_userlist_ascx : Modules.Users.Controls.Modules_Users_Controls_UserList {
        
        /// <summary>
        /// Becomes true once the string resource has been read, so later constructions skip
        /// ReadStringResource. Being static, it is shared by every instance of this control in the
        /// application domain, not reset per request.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Resource read by the first instance; FrameworkInitialize hands it to
        /// SetStringResourcePointer for every instance, including instances created long after the
        /// first.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// The debugger attribute makes the debugger step over this member, as it does for every
        /// builder below; breakpoints belong in the base-class handlers instead.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_controls_userlist_ascx() {
            // Records the app-relative path of the markup file this class stands for, before any
            // child control exists.
            this.AppRelativeVirtualPath = "~/Modules/Users/Controls/UserList.ascx";
            // Only the first construction reads the resource; each later instance finds the flag
            // true and reuses the static value.
            if ((ASP.modules_users_controls_userlist_ascx.__initialized == false)) {
                ASP.modules_users_controls_userlist_ascx.__stringResource = this.ReadStringResource();
                ASP.modules_users_controls_userlist_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the export image button. Assigning it to ImgBtnExport lets base-class code reach
        /// it through that field, and its Click runs ImgBtnExport_Click on the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnExport() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnExport = __ctrl;
            // SkinID has to be set before ApplyStyleSheetSkin, which looks the skin up in the
            // page's stylesheet theme by control type and SkinID; properties assigned after the
            // call override any value the skin gave them.
            __ctrl.SkinID = "ImgBtnExport";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnExport";
            // The handler is attached after ID is set, so the button posts back under the ID
            // ImgBtnExport and the event reaches the base-class method.
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Built the same way as the export button, with skin ImgBtnDebut and handler
        /// ImgBtnDebut_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnDebut() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnDebut = __ctrl;
            __ctrl.SkinID = "ImgBtnDebut";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnDebut";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Here the SkinID and the ID differ: the ID is ImgBtnPrevPage but the skin looked up is
        /// ImgBtnPagePrés, so renaming one leaves the other unchanged and both must be kept in step
        /// with the theme and base class separately.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPrevPage() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnPrevPage = __ctrl;
            __ctrl.SkinID = "ImgBtnPagePrés";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnPrevPage";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Same pattern; the accented ID ImgBtnPrés is the string the button's UniqueID and client
        /// id are built from, and the theme must have a skin with SkinID ImgBtnPrés.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPrés() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnPrés = __ctrl;
            __ctrl.SkinID = "ImgBtnPrés";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnPrés";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Same pattern, with skin ImgBtnSuiv and handler ImgBtnSuiv_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSuiv() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnSuiv = __ctrl;
            __ctrl.SkinID = "ImgBtnSuiv";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnSuiv";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// The SkinID ImgBtnPAgeSuiv is used exactly as written, capital A included, while the ID
        /// is ImgBtnNextPage; the theme skin must carry that same SkinID for the button to get its
        /// look.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnNextPage() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnNextPage = __ctrl;
            __ctrl.SkinID = "ImgBtnPAgeSuiv";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnNextPage";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Last of the seven buttons in the menu bar, with skin ImgBtnFin and handler
        /// ImgBtnFin_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFin() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFin = __ctrl;
            __ctrl.SkinID = "ImgBtnFin";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFin";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Status label in the menu bar. AutoUpdateAfterCallBack makes Anthem send its new
        /// rendering back after each callback, so text set on the server during a callback shows in
        /// the browser without a full postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblStatus() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblStatus = __ctrl;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            // Font size and colour are set after the skin is applied, so these two values override
            // whatever the LblStandard skin sets for them; other skin properties still apply.
            __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px");
            __ctrl.ForeColor = System.Drawing.Color.White;
            __ctrl.ID = "LblStatus";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        /// <summary>
        /// Label placed between LblStatus and LblNbrItem, held at a fixed 10px width, with the same
        /// 10px white text as its neighbours and the same refresh after every callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblSeparator() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblSeparator = __ctrl;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px");
            __ctrl.Text = "";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("10px");
            __ctrl.ForeColor = System.Drawing.Color.White;
            __ctrl.ID = "LblSeparator";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        /// <summary>
        /// Label beside LblStatus in the menu bar, styled like it and also refreshed by Anthem
        /// after every callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblNbrItem() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblNbrItem = __ctrl;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px");
            __ctrl.ForeColor = System.Drawing.Color.White;
            __ctrl.ID = "LblNbrItem";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        /// <summary>
        /// No SkinID is set, so ApplyStyleSheetSkin uses the theme's default skin for skmMenu.Menu,
        /// if there is one. Menu item clicks are routed to MUsers_MenuItemClick on the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu __BuildControlMUsers() {
            skmMenu.Menu __ctrl;
            __ctrl = new skmMenu.Menu();
            this.MUsers = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "MUsers";
            __ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MUsers_MenuItemClick);
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the 797px menu bar: a one-row table whose first 250px cell holds the seven image
        /// buttons, the second cell the three labels, then an empty 300px cell and an 8px cell
        /// holding MUsers.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPanelGVUsersMenu() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PanelGVUsersMenu = __ctrl;
            __ctrl.SkinID = "PnlMenu";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PanelGVUsersMenu";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("797px");
            // Children added through IParserAccessor render in the order they are added, so HTML
            // literals and controls interleave to form the table markup; moving a call moves that
            // control in the output, and a literal split badly leaves the table's tags unbalanced.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 797px;height: 20px;\">\r\n    <" +
                        "tr>\r\n        <td style=\"height: 20px;width:250px\" valign=\"middle\">\r\n            "));
            // Each child builder both returns the control and stores it in its field, so every
            // field in the bar is set as soon as this method returns.
            Anthem.ImageButton __ctrl1 = this.__BuildControlImgBtnExport();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnDebut();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl3 = this.__BuildControlImgBtnPrevPage();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnPrés();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl5 = this.__BuildControlImgBtnSuiv();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnNextPage();
            __parser.AddParsedSubObject(__ctrl6);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl7 = this.__BuildControlImgBtnFin();
            __parser.AddParsedSubObject(__ctrl7);
            // This literal closes the button cell and opens the label cell; that cell is declared
            // 22px high while the other cells are 20px.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                </td>\r\n            <td style=\"height: 22px;\" valign=\"top\" al" +
                        "ign=\"left\">\r\n            "));
            Anthem.Label __ctrl8 = this.__BuildControlLblStatus();
            __parser.AddParsedSubObject(__ctrl8);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label __ctrl9 = this.__BuildControlLblSeparator();
            __parser.AddParsedSubObject(__ctrl9);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label __ctrl10 = this.__BuildControlLblNbrItem();
            __parser.AddParsedSubObject(__ctrl10);
            // Closes the label cell, adds the empty 300px cell, and opens the narrow cell that
            // receives the menu.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 300px; height: 20px;\">\r\n            </" +
                        "td>\r\n        <td valign=\"top\" style=\"width: 8px; height: 20px;\">\r\n            "));
            skmMenu.Menu __ctrl11 = this.__BuildControlMUsers();
            __parser.AddParsedSubObject(__ctrl11);
            // Ends the table; the panel's 797px width matches the table's inline width and the
            // width of the scrolling div built in __BuildControlTree.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n</table>\r\n"));
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box for the UserName column, 120px wide; with no SkinID it takes the theme's
        /// default FilterTextBox skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterUserName() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterUserName = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterUserName";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("120px");
            return __ctrl;
        }
        
        /// <summary>
        /// First filter button. ImgBtnFilter2 through ImgBtnFilter9 are wired to this same
        /// ImgBtnFilter1_Click, so one handler runs whichever of the nine buttons is clicked; the
        /// sender argument is the only thing that tells the buttons apart.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter1() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter1 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter1";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box above the Name column, 230px wide; with its 20px button cell it spans 250px,
        /// the width given to that column's cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterName() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterName = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterName";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("230px");
            return __ctrl;
        }
        
        /// <summary>
        /// Wired to ImgBtnFilter1_Click rather than a handler of its own, as are all the remaining
        /// filter buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter2() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter2 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter2";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box above the ProfileLabel column, 80px wide; 80 plus the 20px button cell gives
        /// the column's 100px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterProfile() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterProfile = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterProfile";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px");
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter3() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter3 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter3";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box above the IP column; its field name has no Filter prefix, unlike the other
        /// eight boxes, so code searching for Filter fields will miss it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtIP() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtIP = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtIP";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px");
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter4() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter4 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter4";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box above the Language column, 80px wide, matching that column's 100px with its
        /// button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterLanguage() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterLanguage = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterLanguage";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px");
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter5() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter5 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter5";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box above the Theme column, sized like the other 80px boxes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterTheme() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterTheme = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterTheme";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px");
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter6() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter6 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter6";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box above the AccesLabel column: 130px plus the 20px button cell makes the
        /// column's 150px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterAccesLabel() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterAccesLabel = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterAccesLabel";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px");
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter7() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter7 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter7";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box above the IsActifLabel column: 30px plus 20px makes the column's 50px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterIsActifLabel() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterIsActifLabel = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterIsActifLabel";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("30px");
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter8() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter8 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter8";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Filter box above the Comment column: 280px plus 20px makes the column's 300px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterComment() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterComment = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterComment";
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("280px");
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter9() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter9 = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnFilter9";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the 1290px filter row: a one-row table of nine pairs, each a filter box cell
        /// followed by a 20px centred button cell, in the same left-to-right order as the grid's
        /// data columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFilter() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlFilter = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlFilter";
            __ctrl.BackColor = System.Drawing.Color.White;
            __ctrl.CssClass = "ms-formlabel FixedFilter";
            __ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px");
            // The 1290px width equals the grid's. The cells add up to it: UserName 120+20 = 140,
            // Name 250, Profile, IP, Language and Theme 4 × 100 = 400, Acces 150, IsActif 50,
            // Comment 300, giving 140 + 250 + 400 + 150 + 50 + 300 = 1290.
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("1290px");
            // Controls and literals are appended in render order, as in the menu bar; each literal
            // closes the previous cell and opens the next one.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n  " +
                        "      <tr>\r\n            <td style=\"width: 120px; height: 20px\">\r\n               " +
                        " "));
            AnthemExtensions.FilterTextBox __ctrl1 = this.__BuildControlTxtFilterUserName();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" vali" +
                        "gn=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnFilter1();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n           <td style=\"width: 230px; height: 20px\">\r\n        " +
                        "   "));
            // The 230px box plus its 20px button cell gives 250px, the ItemStyle width of the Name
            // column, so a width change here needs the matching change in
            // __BuildControl__control14 or the filter drifts off its column.
            AnthemExtensions.FilterTextBox __ctrl3 = this.__BuildControlTxtFilterName();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n          </td>\r\n          <td style=\"width: 20px; height: 20px\" valign=\"" +
                        "middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnFilter2();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 80px; height: 20px\">\r\n       " +
                        "      "));
            AnthemExtensions.FilterTextBox __ctrl5 = this.__BuildControlTxtFilterProfile();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n            <td style=\"width: 20px; height: 20p" +
                        "x\" valign=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnFilter3();
            __parser.AddParsedSubObject(__ctrl6);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 80px; height: 20px\">\r\n  " +
                        "          "));
            AnthemExtensions.FilterTextBox __ctrl7 = this.__BuildControlTxtIP();
            __parser.AddParsedSubObject(__ctrl7);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" valign" +
                        "=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl8 = this.__BuildControlImgBtnFilter4();
            __parser.AddParsedSubObject(__ctrl8);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 80px; height: 20px\">\r\n  " +
                        "              "));
            AnthemExtensions.FilterTextBox __ctrl9 = this.__BuildControlTxtFilterLanguage();
            __parser.AddParsedSubObject(__ctrl9);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20px\" va" +
                        "lign=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl10 = this.__BuildControlImgBtnFilter5();
            __parser.AddParsedSubObject(__ctrl10);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 80px; height: 20px\">\r\n  " +
                        "          "));
            AnthemExtensions.FilterTextBox __ctrl11 = this.__BuildControlTxtFilterTheme();
            __parser.AddParsedSubObject(__ctrl11);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" valign" +
                        "=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl12 = this.__BuildControlImgBtnFilter6();
            __parser.AddParsedSubObject(__ctrl12);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n           <td style=\"width: 130px; height: 20px\">" +
                        "\r\n            "));
            AnthemExtensions.FilterTextBox __ctrl13 = this.__BuildControlTxtFilterAccesLabel();
            __parser.AddParsedSubObject(__ctrl13);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" valign" +
                        "=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl14 = this.__BuildControlImgBtnFilter7();
            __parser.AddParsedSubObject(__ctrl14);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 30px; height: 20px\">" +
                        "\r\n            "));
            AnthemExtensions.FilterTextBox __ctrl15 = this.__BuildControlTxtFilterIsActifLabel();
            __parser.AddParsedSubObject(__ctrl15);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" valign" +
                        "=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl16 = this.__BuildControlImgBtnFilter8();
            __parser.AddParsedSubObject(__ctrl16);
            // The Comment cell has no declared width; the 280px box plus the 20px button cell give
            // 300px, the Comment column's width.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height: 20px\">\r\n            "));
            AnthemExtensions.FilterTextBox __ctrl17 = this.__BuildControlTxtFilterComment();
            __parser.AddParsedSubObject(__ctrl17);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("            \r\n            </td>\r\n            <td style=\"width: 20px; hei" +
                        "ght: 20px\" valign=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl18 = this.__BuildControlImgBtnFilter9();
            __parser.AddParsedSubObject(__ctrl18);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return __ctrl;
        }
        
        /// <summary>
        /// Header CSS class; __BuildControl__control29 later sets horizontal alignment on the same
        /// HeaderStyle object, and since the two touch different properties their order has no
        /// effect.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Edit button built anew for every grid row by the template. TemplateControl is set to
        /// this user control because the button's parent will be a grid row rather than this
        /// control; its click runs Row_Editing on the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControl__control6() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            __ctrl.TemplateControl = this;
            __ctrl.SkinID = "ImgBtnEditGrid";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            // Every row gets a button with the same ID ImgBtnEdit; GridViewRow is a naming
            // container, so their UniqueIDs still differ by row and the clicked row can be reached
            // through the sender's NamingContainer.
            __ctrl.ID = "ImgBtnEdit";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Editing);
            return __ctrl;
        }
        
        /// <summary>
        /// Template build method for the edit column: the grid calls it once per data row with that
        /// row's cell as the container, and it adds a new edit button between two whitespace
        /// literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control5(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl1 = this.__BuildControl__control6();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Fixes the edit column's item cells at 20px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control7(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("20px");
        }
        
        /// <summary>
        /// Edit column. The template builder wraps __BuildControl__control5; the null second
        /// argument means no two-way bound values are extracted from the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control4() {
            System.Web.UI.WebControls.TemplateField __ctrl;
            __ctrl = new System.Web.UI.WebControls.TemplateField();
            __ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control5), null);
            this.__BuildControl__control7(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        /// <summary>
        /// Delete button built for every grid row, set up like the edit button; its click runs
        /// Row_Deleting on the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControl__control10() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            __ctrl.TemplateControl = this;
            __ctrl.SkinID = "ImgBtnDeleteGrid";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            // Repeated per row under the same ID ImgBtnDelete, kept apart by each row's naming
            // container.
            __ctrl.ID = "ImgBtnDelete";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            return __ctrl;
        }
        
        /// <summary>
        /// Template build method for the delete column, called once per data row to add one delete
        /// button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control9(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl1 = this.__BuildControl__control10();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Fixes the delete column's item cells at 20px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control11(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("20px");
        }
        
        /// <summary>
        /// Delete column, second in the grid, with the same null extract argument as the edit
        /// column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control8() {
            System.Web.UI.WebControls.TemplateField __ctrl;
            __ctrl = new System.Web.UI.WebControls.TemplateField();
            __ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control9), null);
            this.__BuildControl__control11(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        /// <summary>
        /// UserName column. It has no ItemStyle width, so it takes the space left in the 1290px
        /// grid. Because AllowSorting is on, its header renders as a link, and clicking it raises
        /// GVUsers_Sorting with the SortExpression UserName.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control12() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "UserName";
            __ctrl.SortExpression = "UserName";
            __ctrl.HeaderText = "UserName";
            return __ctrl;
        }
        
        /// <summary>
        /// Name column cells are 250px, matching the 230px filter box plus its 20px button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control14(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("250px");
        }
        
        /// <summary>
        /// Shows the InterveningName field under the header Name; a data source without a field of
        /// that name makes the BoundField throw when rows are bound.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control13() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "InterveningName";
            __ctrl.SortExpression = "InterveningName";
            __ctrl.HeaderText = "Name";
            this.__BuildControl__control14(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control16(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("100px");
        }
        
        /// <summary>
        /// ProfileLabel column, 100px, sorted by the expression ProfileLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control15() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "ProfileLabel";
            __ctrl.HeaderText = "ProfileLabel";
            __ctrl.SortExpression = "ProfileLabel";
            this.__BuildControl__control16(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control18(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("100px");
        }
        
        /// <summary>
        /// IP column, 100px, sorted by the expression IP.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control17() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "IP";
            __ctrl.HeaderText = "IP";
            __ctrl.SortExpression = "IP";
            this.__BuildControl__control18(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control20(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("100px");
        }
        
        /// <summary>
        /// LanguageLabel field shown under the header Language, 100px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control19() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "LanguageLabel";
            __ctrl.SortExpression = "LanguageLabel";
            __ctrl.HeaderText = "Language";
            this.__BuildControl__control20(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control22(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("100px");
        }
        
        /// <summary>
        /// ThemeLabel field shown under the header Theme, 100px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control21() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "ThemeLabel";
            __ctrl.SortExpression = "ThemeLabel";
            __ctrl.HeaderText = "Theme";
            this.__BuildControl__control22(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control24(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px");
        }
        
        /// <summary>
        /// AccesLabel column, 150px, matching the 130px filter box plus its button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control23() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "AccesLabel";
            __ctrl.SortExpression = "AccesLabel";
            __ctrl.HeaderText = "AccesLabel";
            this.__BuildControl__control24(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control26(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("50px");
        }
        
        /// <summary>
        /// IsActifLabel column, 50px, the narrowest data column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control25() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "IsActifLabel";
            __ctrl.SortExpression = "IsActifLabel";
            __ctrl.HeaderText = "IsActifLabel";
            this.__BuildControl__control26(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control28(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("300px");
        }
        
        /// <summary>
        /// Comment column, 300px and last, matching the filter row's last pair of cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control27() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "Comment";
            __ctrl.HeaderText = "Comment";
            __ctrl.SortExpression = "Comment";
            this.__BuildControl__control28(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        /// <summary>
        /// Adds the eleven columns in display order: the edit and delete button columns first, then
        /// nine bound columns. The grid shows only these because AutoGenerateColumns is false, and
        /// the filter row assumes this exact order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            System.Web.UI.WebControls.TemplateField __field1 = this.__BuildControl__control4();
            __ctrl.Add(__field1);
            System.Web.UI.WebControls.TemplateField __field2 = this.__BuildControl__control8();
            __ctrl.Add(__field2);
            System.Web.UI.WebControls.BoundField __field3 = this.__BuildControl__control12();
            __ctrl.Add(__field3);
            System.Web.UI.WebControls.BoundField __field4 = this.__BuildControl__control13();
            __ctrl.Add(__field4);
            System.Web.UI.WebControls.BoundField __field5 = this.__BuildControl__control15();
            __ctrl.Add(__field5);
            System.Web.UI.WebControls.BoundField __field6 = this.__BuildControl__control17();
            __ctrl.Add(__field6);
            System.Web.UI.WebControls.BoundField __field7 = this.__BuildControl__control19();
            __ctrl.Add(__field7);
            System.Web.UI.WebControls.BoundField __field8 = this.__BuildControl__control21();
            __ctrl.Add(__field8);
            System.Web.UI.WebControls.BoundField __field9 = this.__BuildControl__control23();
            __ctrl.Add(__field9);
            System.Web.UI.WebControls.BoundField __field10 = this.__BuildControl__control25();
            __ctrl.Add(__field10);
            System.Web.UI.WebControls.BoundField __field11 = this.__BuildControl__control27();
            __ctrl.Add(__field11);
        }
        
        /// <summary>
        /// Left-aligns header text; applied to the same HeaderStyle as the CSS class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control29(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
        }
        
        /// <summary>
        /// Builds the users grid and stores it in GVUsers before any of its properties are set.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVUsers() {
            AnthemExtensions.GridView __ctrl;
            __ctrl = new AnthemExtensions.GridView();
            this.GVUsers = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "GVUsers";
            // Paging is on but the pager row is hidden, so the grid shows one page of rows at a
            // time and the page can only change from server code, not from a pager row in the
            // grid.
            __ctrl.AllowPaging = true;
            __ctrl.PagerSettings.Visible = false;
            __ctrl.AllowSorting = true;
            // Each row's key is its UserName value, readable from DataKeys by row index; two rows
            // with the same user name would carry identical keys.
            __ctrl.DataKeyNames = new string[] {
                    "UserName"};
            // 1290px is wider than the 797px div that holds the grid, which is why that div
            // scrolls horizontally.
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("1290px");
            __ctrl.AutoGenerateColumns = false;
            // Row clicks use the SelectIndexAndEdit mode of the AnthemExtensions grid; selection
            // changes go through GVUsers_SelectedIndexChanging wired below.
            __ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.SelectIndexAndEdit;
            // Header style is built before the columns are added; both header builders write to
            // the same HeaderStyle object.
            this.__BuildControl__control2(__ctrl.HeaderStyle);
            this.__BuildControl__control29(__ctrl.HeaderStyle);
            this.__BuildControl__control3(__ctrl.Columns);
            // Sorting, row binding and selection events are all handled in the base class.
            __ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVUsers_Sorting);
            __ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVUsers_RowDataBound);
            __ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVUsers_SelectedIndexChanging);
            return __ctrl;
        }
        
        /// <summary>
        /// Assembles the whole control: the menu bar panel first, then a 797px by 417px scrolling
        /// div that wraps the filter panel and the grid.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_users_controls_userlist_ascx __ctrl) {
            Anthem.Panel __ctrl1 = this.__BuildControlPanelGVUsersMenu();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(__ctrl1);
            // The div's opening tag is in this literal and its closing tag in the last one, so
            // PnlFilter and GVUsers, added between them, render inside it. Overflow auto lets the
            // 1290px content scroll inside 797px, and each scroll calls the client script function
            // setScrollPos1.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 797px; BORDER-TOP-STYLE: none" +
                        "; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 417px; BORDER-BOTTO" +
                        "M-STYLE: none\"  onscroll=\"setScrollPos1();\">\r\n    "));
            Anthem.Panel __ctrl2 = this.__BuildControlPnlFilter();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            AnthemExtensions.GridView __ctrl3 = this.__BuildControlGVUsers();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   </div>\r\n"));
        }
        
        /// <summary>
        /// Runs after construction to build the control tree: base setup first, then the resource
        /// pointer from the static field filled in the constructor, then the children, so the
        /// control fields hold their controls only after this call.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Offset 0 points at the start of the shared resource; the same resource object serves
            // every instance.
            this.SetStringResourcePointer(ASP.modules_users_controls_userlist_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
