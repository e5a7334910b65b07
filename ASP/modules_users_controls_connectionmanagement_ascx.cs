/*
 * Builds the visible layout of a user-connection screen: a menu bar of image buttons, a scrolling
 * area that holds a row of filter text boxes above a sortable grid of users, and a timer. The
 * constructor reads a string resource once for every instance to share. FrameworkInitialize then
 * points the base class at that resource and calls the tree builder, which adds the menu panel,
 * the filter panel, the grid and the timer in that order. Each builder creates one control, stores
 * it in the member of the same name, applies the page skin, sets its size and ID, and wires its
 * events to handlers declared on the base class.
 */
namespace ASP {
    using System;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    /// <summary>
    /// Derives from the code-behind class, so every member assigned here, such as ImgBtnExport or
    /// GVConnectedUser, and every event handler referenced here, such as ImgBtnExport_Click, must
    /// exist in that base class with matching types.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_controls_connectionmanagement_ascx : Modules.Users.Controls.Modules_Users_Controls_ConnectionManagement {
        
        /// <summary>
        /// Static flag that is set once the shared string resource has been read, so later
        /// instances of the control skip reading it again.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Holds the string resource shared by all instances; FrameworkInitialize passes it to
        /// SetStringResourcePointer, and the menu panel takes its opening literal from it by offset
        /// and size.
        /// </summary>
        private static object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_controls_connectionmanagement_ascx() {
            // Sets the app-relative path that the control reports for itself before the string
            // resource is read in the steps below.
            this.AppRelativeVirtualPath = "~/Modules/Users/Controls/ConnectionManagement.ascx";
            // Only the first instance to get here reads the resource; the flag is set after the
            // read, so every later instance reuses the stored value.
            if ((global::ASP.modules_users_controls_connectionmanagement_ascx.@__initialized == false)) {
                global::ASP.modules_users_controls_connectionmanagement_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_users_controls_connectionmanagement_ascx.@__initialized = true;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            // The skin is chosen by SkinID, so SkinID has to be set first; a property set after
            // ApplyStyleSheetSkin, like the Height below, overrides the value the skin gave.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // A 20px height is set only on the export button; the other menu buttons keep whatever
            // height their skins supply.
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px");
            // After the ID is set, a click on this button posts back to ImgBtnExport_Click on the
            // base class.
            @__ctrl.ID = "ImgBtnExport";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnDebut = @__ctrl;
            // Uses its own skin and its own click handler, ImgBtnDebut_Click; it is the second
            // button in the menu, after the export button.
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnPrés = @__ctrl;
            // Skin and ID both use the name ImgBtnPrés; clicks go to ImgBtnPrés_Click.
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnSuiv = @__ctrl;
            // Skin and ID both use the name ImgBtnSuiv; clicks go to ImgBtnSuiv_Click.
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnFin = @__ctrl;
            // Skin and ID both use the name ImgBtnFin; clicks go to ImgBtnFin_Click.
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgbtnSendMail() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgbtnSendMail = @__ctrl;
            // The skin name ImgBtnMail differs from the control ID ImgbtnSendMail, so renaming
            // either one leaves the other unchanged; clicks go to ImgbtnSendMail_Click.
            @__ctrl.SkinID = "ImgBtnMail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgbtnSendMail";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgbtnSendMail_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.@PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            // The 980px width equals the width of the filter panel, the grid and the scrolling
            // div, so all of them line up on the page.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("980px");
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("22px");
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The leading markup is not written inline: it is read from the shared string resource
            // at offset 654 with size 359. That works only once FrameworkInitialize has set the
            // resource pointer, which happens before the tree builder calls this method.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(654, 359, true));
            Anthem.ImageButton __ctrl1;
            // The six menu buttons are added in a fixed order, separated by whitespace literals;
            // their rendered order follows this sequence of AddParsedSubObject calls.
            __ctrl1 = this.@__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
            Anthem.ImageButton __ctrl2;
            __ctrl2 = this.@__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
            Anthem.ImageButton __ctrl3;
            __ctrl3 = this.@__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
            Anthem.ImageButton __ctrl4;
            __ctrl4 = this.@__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
            Anthem.ImageButton __ctrl5;
            __ctrl5 = this.@__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
            Anthem.ImageButton __ctrl6;
            __ctrl6 = this.@__BuildControlImgbtnSendMail();
            @__parser.AddParsedSubObject(__ctrl6);
            // Closes the cells, rows and tables whose opening tags are in the resource literal
            // above, so the buttons render inside that table; changing one side without the other
            // breaks the markup.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                        <td >\r\n                " +
                        "            </td>\r\n                    </tr>\r\n                </table>\r\n"+
                        "            </td>                 \r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterUserName() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.@TxtFilterUserName = @__ctrl;
            // No SkinID is set, so ApplyStyleSheetSkin applies the default skin for this text box
            // type, if the theme defines one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterUserName";
            // The 200px box plus the 20px filter-button cell gives 220px, which is the width left
            // for the grid's first two columns (980 - 150 - 150 - 304 - 156 = 220), so the filter
            // sits above the mail-button and user-name columns.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("200px");
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnFilter1 = @__ctrl;
            // All five filter buttons share the ImgBtnFilter skin.
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // This button and the four other filter buttons are all wired to the same handler,
            // ImgBtnFilter1_Click, so one handler reads every filter box no matter which button
            // was clicked.
            @__ctrl.ID = "ImgBtnFilter1";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterConectedDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.@TxtFilterConectedDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterConectedDate";
            // 130px plus the 20px button cell gives 150px, which matches the LastLoginDate column
            // width set in control9.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px");
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterDuré() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.@TxtFilterDuré = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterDuré";
            // 130px plus the 20px button cell gives 150px, which matches the Timeofconnection
            // column width set in control11.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px");
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterTreatemnt() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.@TxtFilterTreatemnt = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterTreatemnt";
            // 284px plus the 20px button cell gives 304px, which matches the LastTreatmentLabel
            // column width set in control13.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("284px");
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter4() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterPhone() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.@TxtFilterPhone = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterPhone";
            // 136px plus the 20px button cell gives 156px, which matches the Phone column width
            // set in control15.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("136px");
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.@ImgBtnFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter5";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnllOrderFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.@PnllOrderFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllOrderFilter";
            // A white background is set here in code and applies along with the two CSS classes
            // below.
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            // The cells in the literals below add up to this width:
            // 200+20+130+20+130+20+284+20+136+20 = 980px.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("980px");
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("15px");
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The panel holds a one-row table in which each filter box sits in its own cell and is
            // followed by a 20px cell for its filter button.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table cellspacing=\"0\" cellpadding=\"0\" style=\"height: 20px\">\r\n    <tr" +
                        ">   \r\n         <td style=\"width: 200px;\" >\r\n        "));
            AnthemExtensions.FilterTextBox __ctrl7;
            // Boxes and buttons alternate in the same order as the grid columns: user name,
            // connected date, duration, treatment, phone.
            __ctrl7 = this.@__BuildControlTxtFilterUserName();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 20px; height: 20px\" valign=\"m" +
                        "iddle\" align=\"center\">\r\n         "));
            Anthem.ImageButton __ctrl8;
            __ctrl8 = this.@__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>  \r\n         <td style=\"width: 130px;\">\r\n        "));
            AnthemExtensions.FilterTextBox __ctrl9;
            __ctrl9 = this.@__BuildControlTxtFilterConectedDate();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 20px; height: 20px\" valign=" +
                        "\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl10;
            __ctrl10 = this.@__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px;\">\r\n        "));
            AnthemExtensions.FilterTextBox __ctrl11;
            __ctrl11 = this.@__BuildControlTxtFilterDuré();
            @__parser.AddParsedSubObject(__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 20px; height: 20px\" valig" +
                        "n=\"middle\" align=\"center\">\r\n        "));
            Anthem.ImageButton __ctrl12;
            __ctrl12 = this.@__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 284px;\">\r\n        "));
            AnthemExtensions.FilterTextBox __ctrl13;
            __ctrl13 = this.@__BuildControlTxtFilterTreatemnt();
            @__parser.AddParsedSubObject(__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>  \r\n         <td style=\"width: 20px; height: 20px\" va" +
                        "lign=\"middle\" align=\"center\">\r\n                "));
            Anthem.ImageButton __ctrl14;
            __ctrl14 = this.@__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 136px;\">\r\n        "));
            AnthemExtensions.FilterTextBox __ctrl15;
            __ctrl15 = this.@__BuildControlTxtFilterPhone();
            @__parser.AddParsedSubObject(__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 20px; height: 20px\" valign" +
                        "=\"middle\" align=\"center\">\r\n          "));
            Anthem.ImageButton __ctrl16;
            __ctrl16 = this.@__BuildControlImgBtnFilter5();
            @__parser.AddParsedSubObject(__ctrl16);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>               \r\n    </tr>\r\n</table>\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnSendMailGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Each row gets a button with the same ID; the IDs stay distinct on the page because
            // each GridViewRow is a naming container.
            @__ctrl.ID = "ImgBtnMailing";
            ((System.Web.UI.WebControls.ImageButton)(@__ctrl)).Click += new System.Web.UI.ImageClickEventHandler(this.Row_Mailing);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control5(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton __ctrl1;
            __ctrl1 = this.@__BuildControl__control6();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n              <ItemStyle Width=\"20px\" />\r\n            "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control4() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            // Passing null as the extract method means this template supplies no values for
            // two-way binding.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control5), null);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control7() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "UserName";
            @__ctrl.SortExpression = "UserName";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control9(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px");
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control8() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "LastLoginDate";
            @__ctrl.SortExpression = "LastLoginDate";
            this.@__BuildControl__control9(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control11(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px");
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control10() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Timeofconnection";
            @__ctrl.SortExpression = "Timeofconnection";
            this.@__BuildControl__control11(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control13(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("304px");
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control12() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "LastTreatmentLabel";
            @__ctrl.SortExpression = "LastTreatmentLabel";
            this.@__BuildControl__control13(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control15(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("156px");
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control14() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Phone";
            @__ctrl.SortExpression = "Phone";
            this.@__BuildControl__control15(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.TemplateField __ctrl1;
            __ctrl1 = this.@__BuildControl__control4();
            @__ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.BoundField __ctrl2;
            __ctrl2 = this.@__BuildControl__control7();
            @__ctrl.Add(__ctrl2);
            System.Web.UI.WebControls.BoundField __ctrl3;
            __ctrl3 = this.@__BuildControl__control8();
            @__ctrl.Add(__ctrl3);
            System.Web.UI.WebControls.BoundField __ctrl4;
            __ctrl4 = this.@__BuildControl__control10();
            @__ctrl.Add(__ctrl4);
            System.Web.UI.WebControls.BoundField __ctrl5;
            __ctrl5 = this.@__BuildControl__control12();
            @__ctrl.Add(__ctrl5);
            System.Web.UI.WebControls.BoundField __ctrl6;
            __ctrl6 = this.@__BuildControl__control14();
            @__ctrl.Add(__ctrl6);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVConnectedUser() {
            // Builds the grid of connected users and hooks its sorting, row-binding and selection
            // events to the base class.
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.@GVConnectedUser = @__ctrl;
            // The grid is given no SkinID, so only the default skin for the type applies.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // AutoUpdateAfterCallBack is set so the grid is rendered again in the response to an
            // Anthem callback, such as a timer tick, and new data can show without a full page
            // load.
            @__ctrl.ID = "GVConnectedUser";
            ((Anthem.GridView)(@__ctrl)).AutoUpdateAfterCallBack = true;
            ((AnthemExtensions.GridView)(@__ctrl)).RowClickEvent = AnthemExtensions.RowClickEvent.SingleRowSelection;
            // Because DataKeyNames is InterveningName, a field not shown as a column, each row's
            // key can be read through the grid's DataKeys. AutoGenerateColumns is false, so only
            // the six columns built in control3 appear.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("980px");
            ((System.Web.UI.WebControls.GridView)(@__ctrl)).DataKeyNames = new string[] {
                    "InterveningName"};
            ((System.Web.UI.WebControls.GridView)(@__ctrl)).AutoGenerateColumns = false;
            ((System.Web.UI.WebControls.GridView)(@__ctrl)).AllowSorting = true;
            // The header style is set before the columns are added; the only header setting is
            // left alignment.
            this.@__BuildControl__control2(((System.Web.UI.WebControls.GridView)(@__ctrl)).HeaderStyle);
            this.@__BuildControl__control3(((System.Web.UI.WebControls.GridView)(@__ctrl)).Columns);
            ((System.Web.UI.WebControls.GridView)(@__ctrl)).Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVConnectedUser_Sorting);
            ((System.Web.UI.WebControls.GridView)(@__ctrl)).RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVConnectedUser_RowDataBound);
            ((System.Web.UI.WebControls.GridView)(@__ctrl)).SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVConnectedUser_SelectedIndexChanging);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Timer @__BuildControlTimerConnectedUser() {
            Anthem.Timer @__ctrl;
            // Polls the server: with Enabled true and an interval of 1000 milliseconds, it raises
            // TimerConnectedUser_Tick about once a second through an Anthem callback.
            @__ctrl = new Anthem.Timer();
            this.@TimerConnectedUser = @__ctrl;
            @__ctrl.ID = "TimerConnectedUser";
            ((Anthem.Timer)(@__ctrl)).Interval = 1000;
            ((Anthem.Timer)(@__ctrl)).Enabled = true;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The timer's only child is a whitespace literal.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            ((Anthem.Timer)(@__ctrl)).Tick += new System.EventHandler(this.TimerConnectedUser_Tick);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_users_controls_connectionmanagement_ascx @__ctrl) {
            Anthem.Panel __ctrl1;
            __ctrl1 = this.@__BuildControlPnlMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 980px; BORDER-TOP-STYLE: none; BORDER-RIGHT" +
                        "-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 417px; BORDER-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos();\">\r\n    "));
            Anthem.Panel __ctrl2;
            __ctrl2 = this.@__BuildControlPnllOrderFilter();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            AnthemExtensions.GridView __ctrl3;
            __ctrl3 = this.@__BuildControlGVConnectedUser();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   </div>\r\n   \r\n   "));
            Anthem.Timer __ctrl4;
            __ctrl4 = this.@__BuildControlTimerConnectedUser();
            @__parser.AddParsedSubObject(__ctrl4);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@SetStringResourcePointer(global::ASP.modules_users_controls_connectionmanagement_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
