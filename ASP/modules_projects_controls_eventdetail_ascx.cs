/*
 * Defines the user control that lays out an event's detail view: a header strip with a title and a
 * menu, above a detail area of caption and value labels arranged in a table. FrameworkInitialize
 * calls __BuildControlTree, which calls __BuildControlPnlEventDetail; each panel builder then
 * calls the builders of its children, so building runs top-down while each child is finished
 * before its parent adds it. Every builder stores its new control in a field of the base class, so
 * the base class can fill and show the controls later. Static fields hold the string resource,
 * which is read by the first instance constructed and reused by every later one.
 */
namespace ASP {
    using System.Data.OleDb;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using Anthem;
    using System.Drawing;
    using skmMenu;
    
    
    /// <summary>
    /// The class adds no logic of its own beyond construction; it inherits from
    /// Modules_Projects_Controls_EventDetail and fills that class's control fields, including the
    /// menu click handler it wires up.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_eventdetail_ascx : Modules.Projects.Controls.Modules_Projects_Controls_EventDetail {
        
        /// <summary>
        /// Static, so it is shared by every instance in the application domain; it is false until
        /// the first constructor has read the string resource.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Static holder for the object returned by ReadStringResource; FrameworkInitialize passes
        /// it to SetStringResourcePointer for each instance.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// Sets the control's virtual path and loads the shared string resource on first
        /// construction only; later instances see __initialized already true and skip the read.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_eventdetail_ascx() {
            // The app-relative path ties this class to its markup file, so relative URLs and
            // resources resolve from that file's folder.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/EventDetail.ascx";
            if ((modules_projects_controls_eventdetail_ascx.__initialized == false)) {
                // The resource must be stored before the flag is set, so that no later check finds
                // __initialized true while __stringResource is still unset.
                modules_projects_controls_eventdetail_ascx.__stringResource = this.ReadStringResource();
                modules_projects_controls_eventdetail_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the header title label. Each label builder in this class follows the same order:
        /// create, store in the base-class field, set SkinID, apply the page's skin, set ID, then
        /// set explicit properties. Values assigned after ApplyStyleSheetSkin take precedence over
        /// the skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblTitle() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            // Storing the label in the inherited field lets base-class code set its text at run
            // time.
            this.LblTitle = __ctrl;
            // SkinID must be set before ApplyStyleSheetSkin, because that call looks up the skin
            // named by SkinID in the page's theme.
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblTitle";
            // White bold text is set after the skin is applied, so these two values win over
            // anything the LblStandard skin sets.
            __ctrl.ForeColor = System.Drawing.Color.White;
            __ctrl.Font.Bold = true;
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the menu in the header; unlike the labels it sets no SkinID, so
        /// ApplyStyleSheetSkin applies only the theme's default skin for the menu type, if there is
        /// one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu __BuildControlMnuDetail() {
            skmMenu.Menu __ctrl;
            __ctrl = new skmMenu.Menu();
            // The menu is kept in the inherited MnuDetail field so base-class code can add items
            // to it.
            this.MnuDetail = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "MnuDetail";
            // Clicking a menu item raises MenuItemClick, which is routed to
            // MnuDetail_MenuItemClick on the base class; this wiring is the only event hookup in
            // the control.
            __ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuDetail_MenuItemClick);
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the 25px-high header strip: a one-row table with a 950px cell holding the title
        /// label and a 20px cell holding the menu, right-aligned inside a 974px panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlMenu() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlMenu = __ctrl;
            __ctrl.SkinID = "PnlMenu";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlMenu";
            // Unit.Parse turns "25px" into a pixel Unit; the same call sets the fixed widths and
            // heights in the other panels.
            __ctrl.Height = System.Web.UI.WebControls.Unit.Parse("25px");
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("974px");
            // Children are added through IParserAccessor in document order, so literal HTML and
            // controls render exactly in the sequence added; reordering these calls would break
            // the table markup.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // The opening table markup is a LiteralControl, so it renders as fixed text and keeps
            // no state.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n  " +
                        "          <td align=\"right\" style=\"width: 950px; height: 15px\">\r\n              "));
            // The title label sits inside the first cell, between the opening literal and the
            // literal that closes that cell.
            Anthem.Label __ctrl1 = this.__BuildControlLblTitle();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("   \r\n            </td>\r\n            <td align=\"right\" style=\"width: 20p" +
                        "x; height: 15px\">\r\n                "));
            // The menu goes into the narrow second cell, after the literal that opens it.
            skmMenu.Menu __ctrl2 = this.__BuildControlMnuDetail();
            __parser.AddParsedSubObject(__ctrl2);
            // Closes the cell, row and table opened by the first literal of this panel.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the LblDetail label, which has no SkinID and starts empty.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDetail() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDetail = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDetail";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            // The label starts hidden, so it takes no space until base-class code makes it
            // visible.
            __ctrl.Visible = false;
            return __ctrl;
        }
        
        /// <summary>
        /// Caption label for the event date; captions use the LblDetailTitle skin and start with
        /// empty text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblEventDate() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblEventDate = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblEventDate";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value label for the event date; value labels use the LblDetailData skin and set no Text,
        /// so their text stays the Label default until base-class code fills it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataEventDate() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataEventDate = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataEventDate";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption label for the event label field; same caption pattern as the event date caption.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblEventLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblEventLabel = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblEventLabel";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value label paired with LblEventLabel; it uses the LblDetailData skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataEventLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataEventLabel = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataEventLabel";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the calling role, the last caption in the first row of the detail table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCallingRoleLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblCallingRoleLabel = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCallingRoleLabel";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the calling role; its cell closes the first row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCallingRoleLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataCallingRoleLabel = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataCallingRoleLabel";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the calling actor, which opens the second row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCallingActorLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblCallingActorLabel = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCallingActorLabel";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the calling actor.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCallingActorLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataCallingActorLabel = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataCallingActorLabel";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the concerning role.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblConcerningRoleLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblConcerningRoleLabel = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblConcerningRoleLabel";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the concerning role.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataConcerningRoleLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataConcerningRoleLabel = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataConcerningRoleLabel";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the concerning actor.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblConcerningActorLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblConcerningActorLabel = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblConcerningActorLabel";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the concerning actor; its cell closes the second row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataConcerningActorLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataConcerningActorLabel = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataConcerningActorLabel";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the creator, which opens the third row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCreatedBy() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblCreatedBy = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCreatedBy";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the creator.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCreatedBy() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataCreatedBy = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataCreatedBy";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the creation date.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCreatedDate() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblCreatedDate = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCreatedDate";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the creation date.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCreatedDate() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataCreatedDate = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataCreatedDate";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the last modifier.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblModifiedBy() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblModifiedBy = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblModifiedBy";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the last modifier; its cell closes the third row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataModifiedBy() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataModifiedBy = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataModifiedBy";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the category, which opens the fourth row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCategoryLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblCategoryLabel = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCategoryLabel";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the category.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataCategoryLabel() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataCategoryLabel = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataCategoryLabel";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the status.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblStatus() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblStatus = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblStatus";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the status; its cell spans three columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataStatus() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataStatus = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataStatus";
            return __ctrl;
        }
        
        /// <summary>
        /// Caption for the comment, which opens the last row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblComment() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblComment = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblComment";
            ((System.Web.UI.WebControls.Label)(__ctrl)).Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Value for the comment; its cell spans the remaining five columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataComment() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            this.LblDataComment = __ctrl;
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataComment";
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the body of the detail view: a table at least 60px high with six columns laid out
        /// as caption/value pairs. Rows one to three hold three pairs each; the fourth row's two
        /// pairs fill six columns because the status value spans three (2 + 1 + 3 = 6); the last
        /// row's comment value spans five after its caption (1 + 5 = 6).
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlView() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlView = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlView";
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // The first literal opens the table, the first row and the event date caption cell;
            // each later literal closes the previous cell and opens the next, so every label lands
            // in its own cell.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                      <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" sty" +
                        "le=\"height:60px\">\r\n                          <tr>\r\n                              <" +
                        "td align=\"left\" style=\"width: 200px\" valign=\"top\">\r\n                        " +
                        "       "));
            // Each label builder is called just before its control is added, so fields are
            // assigned in display order, left to right and top to bottom.
            Anthem.Label __ctrl1 = this.__BuildControlLblEventDate();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 3" +
                        "50px\" valign=\"top\">\r\n                                 "));
            Anthem.Label __ctrl2 = this.__BuildControlLblDataEventDate();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 2" +
                        "50px\" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl3 = this.__BuildControlLblEventLabel();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 3" +
                        "50px\" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl4 = this.__BuildControlLblDataEventLabel();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 2" +
                        "50px\" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl5 = this.__BuildControlLblCallingRoleLabel();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 2" +
                        "50px\"   valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl6 = this.__BuildControlLblDataCallingRoleLabel();
            __parser.AddParsedSubObject(__ctrl6);
            // Closes the first row after the calling role value and opens the second row at the
            // calling actor caption.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                          <" +
                        "tr>\r\n                              <td align=\"left\" style=\"width: 100px\" vali" +
                        "gn=\"top\">\r\n                              "));
            Anthem.Label __ctrl7 = this.__BuildControlLblCallingActorLabel();
            __parser.AddParsedSubObject(__ctrl7);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px\" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl8 = this.__BuildControlLblDataCallingActorLabel();
            __parser.AddParsedSubObject(__ctrl8);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px\" valign=\"top\">\r\n                                  "));
            Anthem.Label __ctrl9 = this.__BuildControlLblConcerningRoleLabel();
            __parser.AddParsedSubObject(__ctrl9);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 2" +
                        "50px\" valign=\"top\">\r\n                                  "));
            Anthem.Label __ctrl10 = this.__BuildControlLblDataConcerningRoleLabel();
            __parser.AddParsedSubObject(__ctrl10);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px\" valign=\"top\">\r\n                                  "));
            Anthem.Label __ctrl11 = this.__BuildControlLblConcerningActorLabel();
            __parser.AddParsedSubObject(__ctrl11);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px\"   valign=\"top\">\r\n                                  "));
            Anthem.Label __ctrl12 = this.__BuildControlLblDataConcerningActorLabel();
            __parser.AddParsedSubObject(__ctrl12);
            // Closes the second row and opens the third at the creator caption.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                          <" +
                        "tr>\r\n                              <td align=\"left\" style=\"width: 100px\" vali" +
                        "gn=\"top\">\r\n                              "));
            Anthem.Label __ctrl13 = this.__BuildControlLblCreatedBy();
            __parser.AddParsedSubObject(__ctrl13);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px\" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl14 = this.__BuildControlLblDataCreatedBy();
            __parser.AddParsedSubObject(__ctrl14);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px\" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl15 = this.__BuildControlLblCreatedDate();
            __parser.AddParsedSubObject(__ctrl15);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 2" +
                        "50px\" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl16 = this.__BuildControlLblDataCreatedDate();
            __parser.AddParsedSubObject(__ctrl16);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px\" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl17 = this.__BuildControlLblModifiedBy();
            __parser.AddParsedSubObject(__ctrl17);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px\"   valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl18 = this.__BuildControlLblDataModifiedBy();
            __parser.AddParsedSubObject(__ctrl18);
            // Closes the third row and opens the fourth at the category caption.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                          <" +
                        "tr>\r\n                              <td align=\"left\" style=\"width: 100px;\" v" +
                        "align=\"top\">\r\n                              "));
            Anthem.Label __ctrl19 = this.__BuildControlLblCategoryLabel();
            __parser.AddParsedSubObject(__ctrl19);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px;\" valign=\"top\">\r\n                               "));
            Anthem.Label __ctrl20 = this.__BuildControlLblDataCategoryLabel();
            __parser.AddParsedSubObject(__ctrl20);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" style=\"width: 1" +
                        "50px; \" valign=\"top\">\r\n                              "));
            Anthem.Label __ctrl21 = this.__BuildControlLblStatus();
            __parser.AddParsedSubObject(__ctrl21);
            // colspan 3 makes the status value cover the last three columns, keeping this row six
            // columns wide like the rows above.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" valign=\"top\" col" +
                        "span=\"3\">\r\n                              "));
            Anthem.Label __ctrl22 = this.__BuildControlLblDataStatus();
            __parser.AddParsedSubObject(__ctrl22);
            // Closes the fourth row and opens the last one at the comment caption.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                          <" +
                        "tr>\r\n                              <td align=\"left\" style=\"width: 100px\" vali" +
                        "gn=\"top\">\r\n                               "));
            Anthem.Label __ctrl23 = this.__BuildControlLblComment();
            __parser.AddParsedSubObject(__ctrl23);
            // colspan 5 lets the comment value use the full width after its caption.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                              <td align=\"left\" colspan=\"5\" val" +
                        "ign=\"top\">\r\n                              "));
            Anthem.Label __ctrl24 = this.__BuildControlLblDataComment();
            __parser.AddParsedSubObject(__ctrl24);
            // Closes the last row and the table.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                          </tr>\r\n                      </table>\r\n " +
                        "                     \r\n                    "));
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the 974px by 139px detail area that holds LblDetail and the PnlView table
        /// together in one table cell; it starts hidden.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlDetail() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlDetail = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlDetail";
            // These fixed pixel sizes are set after the skin is applied, so they override any size
            // from the theme.
            __ctrl.Height = System.Web.UI.WebControls.Unit.Parse("139px");
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("974px");
            // Because it is hidden, neither LblDetail nor the PnlView table renders until
            // base-class code shows this panel, whatever their own Visible values are.
            __ctrl.Visible = false;
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("   \r\n <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n  " +
                        "          <td style=\"width: 958px; height:70px;font-family:Verdana;font-siz" +
                        "e:11px\"   valign=\"bottom\">\r\n             "));
            // LblDetail is placed before PnlView in the same cell, so when both are shown its text
            // renders above the table.
            Anthem.Label __ctrl25 = this.__BuildControlLblDetail();
            __parser.AddParsedSubObject(__ctrl25);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                  "));
            // PnlView's builder, and through it all the caption and value label builders, runs
            // here, so those fields are set only after this line.
            Anthem.Panel __ctrl26 = this.__BuildControlPnlView();
            __parser.AddParsedSubObject(__ctrl26);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("  \r\n            </td>       \r\n            <td  valign=\"top\" style=\"wid" +
                        "th: 900px\" align=\"left\">\r\n          \r\n        </tr>\r\n</table>\r\n"));
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the outer 974px by 155px panel, skinned PnlWebPartDetail, which stacks the header
        /// strip above the detail area.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlEventDetail() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlEventDetail = __ctrl;
            // The skin is named before ApplyStyleSheetSkin, and the fixed height and width are set
            // after it, so the sizes override the skin.
            __ctrl.SkinID = "PnlWebPartDetail";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlEventDetail";
            __ctrl.Height = System.Web.UI.WebControls.Unit.Parse("155px");
            __ctrl.Width = System.Web.UI.WebControls.Unit.Parse("974px");
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("    \r\n    "));
            // The header strip is built and added first, so it renders above the detail area.
            Anthem.Panel __ctrl27 = this.__BuildControlPnlMenu();
            __parser.AddParsedSubObject(__ctrl27);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            // Building the detail area here runs the rest of the builders; once this returns,
            // every control field of the base class used in this class has been assigned.
            Anthem.Panel __ctrl28 = this.__BuildControlPnlDetail();
            __parser.AddParsedSubObject(__ctrl28);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return __ctrl;
        }
        
        /// <summary>
        /// Makes the outer panel the single root child of this control; all other controls live
        /// inside it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_controls_eventdetail_ascx __ctrl) {
            Anthem.Panel __ctrl1 = this.__BuildControlPnlEventDetail();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // The panel is added through IParserAccessor, the same way as the nested children, so
            // it joins the control collection like parsed markup.
            __parser.AddParsedSubObject(__ctrl1);
        }
        
        /// <summary>
        /// Runs when the framework initializes the control; it links the shared string resource and
        /// then builds the whole control tree.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first, before any child controls exist.
            base.FrameworkInitialize();
            // Points this instance at the shared resource read by the constructor, starting at
            // offset 0, before the tree is built.
            this.SetStringResourcePointer(modules_projects_controls_eventdetail_ascx.__stringResource, 0);
            // Building the tree here means every child control and base-class field exists before
            // later page events reach base-class code.
            this.__BuildControlTree(this);
        }
    }
}
