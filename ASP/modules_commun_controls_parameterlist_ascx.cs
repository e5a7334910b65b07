/*
 * Builds the fixed control tree of the parameter list user control: a toolbar panel, a filter
 * panel, and a sortable, paged grid, all on top of the inherited class that holds the fields and
 * event handlers. FrameworkInitialize calls __BuildControlTree, which calls one builder per
 * container. Each container builder then calls one builder per child and puts literal HTML between
 * them, so the children render in exactly that order. Each named builder stores its new control in
 * an inherited field before returning it, so the base class can reach the control later. Each one
 * also wires clicks, sorting, row binding and menu clicks to inherited handlers. Grid rows get
 * their edit button from a template that runs once per row, not once at build time.
 */
namespace ASP {
    
    
    /// <summary>
    ///modules_commun_controls_parameterlist_ascx 的类
    ///</summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_commun_controls_parameterlist_ascx : Modules.Commun.Controls.Modules_Commun_Controls_ParameterList {
        
        private static bool @__initialized;
        
        /// <summary>
        ///modules_commun_controls_parameterlist_ascx 的构造函数
        ///</summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_commun_controls_parameterlist_ascx() {
            // The app-relative path lets the framework resolve relative URLs against this
            // control's own folder instead of the hosting page's, so it has to match where the
            // control lives.
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/ParameterList.ascx";
            if ((global::ASP.modules_commun_controls_parameterlist_ascx.@__initialized == false)) {
                global::ASP.modules_commun_controls_parameterlist_ascx.@__initialized = true;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            // SkinID has to be set before ApplyStyleSheetSkin, because the skin is picked by this
            // ID from the page's style sheet theme. Anything set after that call, such as ID here
            // or the font and colour in the labels, overrides the skin's values.
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // The handler is attached before the button joins the tree, so it is already in place
            // for any postback the button raises.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            // A skin ID does not have to match the control ID. This button is ImgBtnPrevPage but
            // takes the ImgBtnPagePrés skin, so renaming a skin in the theme means changing these
            // strings, not the IDs.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            // Like the previous-page button, the skin ID ImgBtnPAgeSuiv differs from the control
            // ID ImgBtnNextPage and has to match the theme's entry.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Size and colour are set after the skin is applied, so the 10-pixel white font wins
            // over whatever the LblStandard skin defines.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            // Anthem re-renders this label in each callback response, so a status text changed
            // during a callback reaches the browser without a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblNbrItem() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu __BuildControlMParameters() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();
            this.MParameters = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MParameters";
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MParameters_MenuItemClick);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPanelGVUsersMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PanelGVUsersMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelGVUsersMenu";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(797, System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject appends each child to the panel's Controls in call order, so the
            // order of the calls below is the render order. Moving a call also moves its control
            // into a different table cell of the literal HTML.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 797px;height: 22p" +
                        "x;\">\r\n    <tr>\r\n        <td style=\"width: 250px; height: 22px;\" valign=\"middle\">\r\n       " +
                        "     "));
            global::Anthem.ImageButton @__ctrl1 = this.__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl2 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl3 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl4 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl5 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl6 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl7 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl7);
            // This literal closes the 250-pixel button cell and opens the 530-pixel label cell, so
            // every control added between here and the next cell break renders as a label row.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 530px;height: 22px;\" valign=\"to" +
                        "p\" align=\"left\">\r\n            "));
            global::Anthem.Label @__ctrl8 = this.__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.Label @__ctrl9 = this.__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.Label @__ctrl10 = this.__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 0px; height: 22px;\">\r\n       " +
                        " </td>\r\n        <td valign=\"top\" style=\"width: 8px; height: 22px;\">\r\n       " +
                        "     "));
            // The menu goes last, into the 8-pixel cell after the empty zero-width cell.
            global::skmMenu.Menu @__ctrl11 = this.__BuildControlMParameters();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterCode() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterCode";
            // Width is set after the skin is applied, so the theme cannot change this alignment
            // with the grid.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(158, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterValue() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterValue = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterValue";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            // ImgBtnFilter2 is wired to ImgBtnFilter1_Click, the same handler as the other two
            // filter buttons. That handler runs for all three and has to look at its sender if it
            // needs to know which one was clicked.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterComment() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterComment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterComment";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(299, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            // Background, CSS class, the 20-pixel height and the width are all set after the skin
            // call, so they override any values the theme's default panel skin supplies.
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(797, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\" height: 20p" +
                        "x\">\r\n        <tr>\r\n            <td style=\"width: 158px; height: 20px\">\r\n    " +
                        "            "));
            global::AnthemExtensions.FilterTextBox @__ctrl1 = this.__BuildControlTxtFilterCode();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" val" +
                        "ign=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl2 = this.__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n            <td style=\"width: 280px; height: 20p" +
                        "x\">\r\n                "));
            global::AnthemExtensions.FilterTextBox @__ctrl3 = this.__BuildControlTxtFilterValue();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n            <td style=\"width: 20px; height: 20px\" val" +
                        "ign=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl4 = this.__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n             <td style=\"height: 20px\">\r\n         " +
                        "       "));
            global::AnthemExtensions.FilterTextBox @__ctrl5 = this.__BuildControlTxtFilterComment();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n             <td style=\"width: 20px; height: 20px\" v" +
                        "align=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl6 = this.__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControl__control6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEdit";
            // Every row's button raises Row_Editing, and the sender is that row's own button.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Editing);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control5(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl1 = this.__BuildControl__control6();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control7(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control4() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control5), null);
            // The 20-pixel item width plus the Code column's leftover 158 pixels equals the 178
            // pixels taken by the code filter box and its button.
            this.__BuildControl__control7(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control8() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Code";
            @__ctrl.SortExpression = "Code";
            @__ctrl.HeaderText = "Code";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control10(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control9() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Value";
            @__ctrl.SortExpression = "Value";
            @__ctrl.HeaderText = "Value";
            this.__BuildControl__control10(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control12(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(319, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control11() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Comment";
            @__ctrl.SortExpression = "Comment";
            @__ctrl.HeaderText = "Comment";
            this.__BuildControl__control12(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.TemplateField @__ctrl1 = this.__BuildControl__control4();
            @__ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.BoundField @__ctrl2 = this.__BuildControl__control8();
            @__ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.BoundField @__ctrl3 = this.__BuildControl__control9();
            @__ctrl.Add(@__ctrl3);
            System.Web.UI.WebControls.BoundField @__ctrl4 = this.__BuildControl__control11();
            @__ctrl.Add(@__ctrl4);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVParameters() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVParameters = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVParameters";
            @__ctrl.AllowPaging = true;
            // Paging stays on but the built-in pager row is hidden, so the grid still shows one
            // page of rows at a time and moving between pages depends on code setting PageIndex.
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            string[] @__keyArray = new string[1];
            @__keyArray[0] = "Code";
            // Code is the only data key, so DataKeys[rowIndex].Value gives a row's Code. The bound
            // data has to expose a Code field for the keys to be filled.
            @__ctrl.DataKeyNames = ((string[])(@__keyArray));
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(797, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.None;
            this.__BuildControl__control2(@__ctrl.HeaderStyle);
            // The header style and columns are filled into the grid's existing HeaderStyle and
            // Columns objects rather than replacing them.
            this.__BuildControl__control3(@__ctrl.Columns);
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVParameters_RowDataBound);
            // With AllowSorting on, the Code, Value and Comment headers become sort links because
            // those columns have a SortExpression. Each click raises Sorting with that expression.
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVParameters_Sorting);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVParameters_SelectedIndexChanging1);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_commun_controls_parameterlist_ascx @__ctrl) {
            global::Anthem.Panel @__ctrl1 = this.__BuildControlPanelGVUsersMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // The div's opening and closing tags are separate literals around the filter panel and
            // the grid, so both render inside it and scroll together. Every scroll of the div
            // calls setScrollPos in the browser.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 797px; BORDER-TOP-STYLE: n" +
                        "one; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 417px; BORDER-" +
                        "BOTTOM-STYLE: none\"  onscroll=\"setScrollPos();\">\r\n    "));
            global::Anthem.Panel @__ctrl2 = this.__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            global::AnthemExtensions.GridView @__ctrl3 = this.__BuildControlGVParameters();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n  </div>"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
