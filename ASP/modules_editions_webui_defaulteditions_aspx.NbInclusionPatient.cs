/*
 * Assembles a page's server control tree in code, starting from FrameworkInitialize. That method
 * sets the master page and registers a content template for ContentPlaceHolder1. The template
 * builds a panel whose table holds three DataLists side by side. Each list's item template creates
 * two hyperlinks, and their image, address, text and tooltip come from the bound item's
 * ImageMnuUrl, Url and TreatmentLabel values once data binding runs. Builders call each other from
 * the top down (content, panel, list, item template, links, styles), and the literal HTML around
 * each control is added in rendering order. A separate partial page class stores a fixed treatment
 * value in session on every load.
 */
#pragma warning disable 1591

namespace ASP {
    /// <summary>
    ///modules_editions_webui_defaulteditions_aspx
    ///</summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_editions_webui_defaulteditions_aspx : Modules.Editions.WebUI.Modules_Editions_WebUI_DefaultEditions, System.Web.IHttpHandler {
        
        /// <summary>
        /// Set by the first instance constructed in the application domain. Because both fields are
        /// static, later instances skip rebuilding the dependency list.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the wrapped dependency list built in the constructor, shared by all instances and
        /// attached to each request in FrameworkInitialize. Construction always precedes
        /// FrameworkInitialize, so the list is filled before it is read.
        /// </summary>
        private static object @__fileDependencies;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_editions_webui_defaulteditions_aspx() {
            string[] dependencies;
            // Assigned first so that path-based work on the page, such as resolving "~" URLs,
            // refers to DefaultEditions.aspx.
            this.AppRelativeVirtualPath = "~/Modules/Editions/WebUI/DefaultEditions.aspx";
            if ((ASP.modules_editions_webui_defaulteditions_aspx.@__initialized == false)) {
                // The array has exactly eight slots: the page markup and its code, the master page
                // and its code, and the header and footer user controls with their code. Adding a
                // dependency means enlarging the array and using the next index.
                dependencies = new string[8];
                dependencies[0] = "~/Modules/Editions/WebUI/DefaultEditions.aspx";
                dependencies[1] = "~/Masters/Commun/Controls/FooterAuthentification.ascx";
                dependencies[2] = "~/Masters/Commun/Controls/FooterAuthentification.ascx.cs";
                dependencies[3] = "~/Masters/Editions/Controls/Header.ascx";
                dependencies[4] = "~/Masters/Editions/Controls/Header.ascx.cs";
                dependencies[5] = "~/Masters/Editions/Default.master";
                dependencies[6] = "~/Masters/Editions/Default.master.cs";
                dependencies[7] = "~/Modules/Editions/WebUI/DefaultEditions.aspx.cs";
                // Converts the path list into the form AddWrappedFileDependencies accepts. This
                // happens once and the result is reused for every later request.
                ASP.modules_editions_webui_defaulteditions_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                ASP.modules_editions_webui_defaulteditions_aspx.@__initialized = true;
            }
            // ScriptTimeout is measured in seconds. It is applied on each construction, which
            // means for every request this page serves.
            this.Server.ScriptTimeout = 30000000;
        }

        /// <summary>
        /// Creates the image link for the left cell of one lstDataStatique item. The item template
        /// calls it once per item, so the repeated ID "ImgExport" stays unique inside each
        /// DataListItem naming container.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.HyperLink @__BuildControl__control3() {
            global::System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.HyperLink();
            // Tying the link to this page lets relative and "~" URLs in ImageUrl and NavigateUrl
            // resolve against the page's directory.
            @__ctrl.TemplateControl = this;
            // The theme skin is applied before the explicit settings, so anything set afterwards
            // overrides the skin's values.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Visible = true;
            @__ctrl.ID = "ImgExport";
            // Subscribing here defers the property values until DataBind reaches this link. Until
            // then its image, address and tooltip stay unset.
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control3);
            return @__ctrl;
        }

        /// <summary>
        /// Fills the image link from the current data row. It runs when DataBinding fires, that is,
        /// when DataBind is called on the list or one of its ancestors after the items exist.
        /// </summary>
        public void @__DataBinding__control3(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = ((System.Web.UI.WebControls.HyperLink)(sender));

#line 15 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // The cast assumes the link's binding container is a DataListItem. If the link were
            // placed under any other binding container, this would throw InvalidCastException.
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
#line default
#line hidden

#line 15 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // DataBinder.Eval follows the path by reflection: first Container.DataItem, then its
            // ImageMnuUrl member. The bound objects must expose that exact name, or an
            // HttpException is thrown at bind time.
            @__ctrl.ImageUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.ImageMnuUrl"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 15 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // Both this link and the text link in the right cell read DataItem.Url, so clicking
            // the image or the label leads to the same address.
            @__ctrl.NavigateUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Url"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 15 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // Converting with the current culture only affects values that are not already
            // strings, such as numbers or dates.
            @__ctrl.ToolTip = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden
        }

        /// <summary>
        /// Creates the text link for the right cell of a lstDataStatique item. It shows bold,
        /// white, 11-pixel text in a box 150 pixels wide, with the label supplied at bind time.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.HyperLink @__BuildControl__control4() {
            global::System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.HyperLink();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "HyperLinkImage";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            // These names form a fallback list: Arial if present, otherwise Helvetica, otherwise
            // the browser's generic sans-serif face.
            @__ctrl.Font.Names = new string[] {
                    "Arial",
                    "Helvetica",
                    "sans-serif"};
            @__ctrl.Font.Bold = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control4);
            return @__ctrl;
        }

        /// <summary>
        /// Binds the text link of a lstDataStatique item to the same row that its image link uses.
        /// </summary>
        public void @__DataBinding__control4(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = ((System.Web.UI.WebControls.HyperLink)(sender));

#line 16 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // The same container rule applies as for the image link: a binding container that is
            // not a DataListItem throws on this cast.
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
#line default
#line hidden

#line 16 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.NavigateUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Url"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 16 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // Text and ToolTip both come from TreatmentLabel, so hovering over the link shows the
            // same label it displays.
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 16 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ToolTip = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden
        }

        /// <summary>
        /// Builds the body of one lstDataStatique item inside the container the DataList supplies.
        /// The list calls it through CompiledTemplateBuilder once per item, so every control
        /// created here belongs to a single item.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.Control @__ctrl) {
            // Children added through IParserAccessor are appended in call order. The result
            // renders as a two-cell table: the image link in a 100-pixel left cell and the text
            // link in a 200-pixel right-aligned cell.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));


            // The opening table markup must be added before the first link and the closing markup
            // after the second. Reordering these calls would break the table's HTML.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <table>\r\n            <tr>\r\n            <td  style=\"width:10" +
                        "0px\" align=\"left\">\r\n            "));

            System.Web.UI.WebControls.HyperLink @__ctrl1 = this.@__BuildControl__control3();

#line 15 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__parser.AddParsedSubObject(@__ctrl1);

#line default
#line hidden
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width:200px\" align=\"ri" +
                        "ght\">\r\n            "));

            global::System.Web.UI.WebControls.HyperLink @__ctrl2 = this.@__BuildControl__control4();

#line 16 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__parser.AddParsedSubObject(@__ctrl2);

#line default
#line hidden
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            </tr>\r\n            </table>\r\n    " +
                        "        \r\n            "));
        }

        /// <summary>
        /// Styles the header row of lstDataStatique: no border, the DataListHeader CSS class, a
        /// fixed RGB background, and bold white text.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control5(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 13 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None;

#line default
#line hidden

#line 13 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.CssClass = "DataListHeader";

#line default
#line hidden

#line 13 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(80)))), ((int)(((byte)(124)))), ((int)(((byte)(209)))));

#line default
#line hidden

#line 13 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.Font.Bold = true;

#line default
#line hidden

#line 13 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ForeColor = System.Drawing.Color.White;

#line default
#line hidden
        }

        /// <summary>
        /// Styles each lstDataStatique item cell with centred content on a transparent background,
        /// so the surrounding page colour shows through.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control6(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 9 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;

#line default
#line hidden

#line 9 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.Transparent;

#line default
#line hidden
        }

        /// <summary>
        /// Styles the lstDataStatique footer with a transparent background and bold white text.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control7(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 17 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.Transparent;

#line default
#line hidden

#line 17 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.Font.Bold = true;

#line default
#line hidden

#line 17 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ForeColor = System.Drawing.Color.White;

#line default
#line hidden
        }

        /// <summary>
        /// Creates lstDataStatique, stores it in the inherited field so the page class can bind it,
        /// and sets its layout and styles.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DataList @__BuildControllstDataStatique() {
            global::System.Web.UI.WebControls.DataList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DataList();

#line 12 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // The field is assigned before configuration, so the same instance is reachable
            // through lstDataStatique while the panel is still being assembled.
            this.lstDataStatique = @__ctrl;

#line default
#line hidden
            // The skin is applied before the properties below, so the explicit width, columns and
            // colours override any skin values.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The template points at the item builder above. No item controls exist until the list
            // creates its items, during data binding or view-state restore.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(@__BuildControl__control2);
            @__ctrl.ID = "lstDataStatique";
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            // With horizontal direction and two columns, items fill rows from left to right. Items
            // 1 and 2 form the first row, 3 and 4 the second, and a fifth item starts a third row
            // on its own.
            @__ctrl.RepeatColumns = 2;
            @__ctrl.CellPadding = 4;
            // This ForeColor applies only to text that does not set its own colour; both links set
            // white explicitly.
            @__ctrl.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(51)))), ((int)(((byte)(51)))));
            // The three style builders change the style objects the list already owns rather than
            // replacing them, so they must receive the list's own HeaderStyle, ItemStyle and
            // FooterStyle.
            this.@__BuildControl__control5(@__ctrl.HeaderStyle);
            this.@__BuildControl__control6(@__ctrl.ItemStyle);
            this.@__BuildControl__control7(@__ctrl.FooterStyle);
            return @__ctrl;
        }

        /// <summary>
        /// Creates the image link for the left cell of one lstDataSheet item. It is built per item,
        /// so its ID repeats safely across items.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.HyperLink @__BuildControl__control9() {
            global::System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.HyperLink();
            @__ctrl.TemplateControl = this;
            // The skin is applied before the ID and binding handler are set, so later settings
            // take precedence.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Visible = true;
            @__ctrl.ID = "ImgExport";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control9);
            return @__ctrl;
        }

        /// <summary>
        /// Fills a lstDataSheet item's image link with the row's image, address and label when that
        /// item is data-bound.
        /// </summary>
        public void @__DataBinding__control9(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = ((System.Web.UI.WebControls.HyperLink)(sender));

#line 57 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // Requires a DataListItem binding container; any other container type makes this cast
            // throw.
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
#line default
#line hidden

#line 57 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ImageUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.ImageMnuUrl"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 57 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.NavigateUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Url"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 57 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ToolTip = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden
        }

        /// <summary>
        /// Creates the text link for the right cell of a lstDataSheet item, with the same bold
        /// white 11-pixel styling and 150-pixel width as the other lists.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.HyperLink @__BuildControl__control10() {
            global::System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.HyperLink();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "HyperLinkImage";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "Arial",
                    "Helvetica",
                    "sans-serif"};
            @__ctrl.Font.Bold = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control10);
            return @__ctrl;
        }

        /// <summary>
        /// Binds the lstDataSheet text link so that its address, visible text and tooltip come from
        /// the current row.
        /// </summary>
        public void @__DataBinding__control10(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = ((System.Web.UI.WebControls.HyperLink)(sender));

#line 58 "..\..\..\Masters\Editions\Controls\Header.ascx"
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
#line default
#line hidden

#line 58 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.NavigateUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Url"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 58 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // The visible text and the tooltip share TreatmentLabel, so both always show the same
            // label.
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 58 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ToolTip = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden
        }

        /// <summary>
        /// Builds one lstDataSheet item as a two-cell table, with the image link on the left and
        /// the text link on the right, appended in rendering order.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control8(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));


            // The opening markup must precede the links; moving it would put the links outside the
            // table cells.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <table>\r\n            <tr>\r\n            <td style=\"width:10" +
                        "0px\" align=\"left\">\r\n            "));

            System.Web.UI.WebControls.HyperLink @__ctrl1 = this.@__BuildControl__control9();

#line 57 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__parser.AddParsedSubObject(@__ctrl1);

#line default
#line hidden
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width:200px\" align=\"ri" +
                        "ght\">\r\n            "));

            global::System.Web.UI.WebControls.HyperLink @__ctrl2 = this.@__BuildControl__control10();

#line 58 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__parser.AddParsedSubObject(@__ctrl2);

#line default
#line hidden
            // The closing markup ends this item's table; it has to be the last child added.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            </tr>\r\n            </table>\r\n   " +
                        "         "));
        }

        /// <summary>
        /// Header style for lstDataSheet, identical to the one used for lstDataStatique: no border,
        /// DataListHeader class, fixed RGB background, bold white text.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control11(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 55 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None;

#line default
#line hidden

#line 55 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.CssClass = "DataListHeader";

#line default
#line hidden

#line 55 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(80)))), ((int)(((byte)(124)))), ((int)(((byte)(209)))));

#line default
#line hidden

#line 55 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.Font.Bold = true;

#line default
#line hidden

#line 55 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ForeColor = System.Drawing.Color.White;

#line default
#line hidden
        }

        /// <summary>
        /// Item cell style for lstDataSheet: centred, with a transparent background.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control12(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 51 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;

#line default
#line hidden

#line 51 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.Transparent;

#line default
#line hidden
        }

        /// <summary>
        /// Footer style for lstDataSheet: transparent background with bold white text.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control13(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 59 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.Transparent;

#line default
#line hidden

#line 59 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.Font.Bold = true;

#line default
#line hidden

#line 59 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ForeColor = System.Drawing.Color.White;

#line default
#line hidden
        }

        /// <summary>
        /// Creates lstDataSheet, publishes it through the inherited field, and gives it a
        /// one-column layout.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DataList @__BuildControllstDataSheet() {
            global::System.Web.UI.WebControls.DataList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DataList();

#line 54 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // The inherited field gets the instance before any configuration, so the page class
            // sees the same list that ends up in the panel.
            this.lstDataSheet = @__ctrl;

#line default
#line hidden
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Items are produced from this template only when the list builds its items, once per
            // data row.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(@__BuildControl__control8);
            @__ctrl.ID = "lstDataSheet";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            // With RepeatColumns set to 1, each row holds a single item even though the direction
            // is horizontal. Three items stack as three rows.
            @__ctrl.RepeatColumns = 1;
            @__ctrl.CellPadding = 4;
            @__ctrl.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(51)))), ((int)(((byte)(51)))));
            // The style builders configure the list's existing style objects in header, item,
            // footer order.
            this.@__BuildControl__control11(@__ctrl.HeaderStyle);
            this.@__BuildControl__control12(@__ctrl.ItemStyle);
            this.@__BuildControl__control13(@__ctrl.FooterStyle);
            return @__ctrl;
        }

        /// <summary>
        /// Creates the image link for the left cell of one lstDataAlert item; a new instance is
        /// made for every item.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.HyperLink @__BuildControl__control15() {
            global::System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.HyperLink();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Visible = true;
            @__ctrl.ID = "ImgExport";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control15);
            return @__ctrl;
        }

        /// <summary>
        /// Fills a lstDataAlert item's image link from the current row's ImageMnuUrl, Url and
        /// TreatmentLabel values.
        /// </summary>
        public void @__DataBinding__control15(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = ((System.Web.UI.WebControls.HyperLink)(sender));

#line 99 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // The cast fails with InvalidCastException unless the link's binding container is a
            // DataListItem.
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
#line default
#line hidden

#line 99 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // If the bound object lacks an ImageMnuUrl member, DataBinder.Eval throws an
            // HttpException while binding.
            @__ctrl.ImageUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.ImageMnuUrl"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 99 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.NavigateUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Url"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 99 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ToolTip = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden
        }

        /// <summary>
        /// Creates the text link for the right cell of a lstDataAlert item, styled the same as in
        /// the other two lists.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.HyperLink @__BuildControl__control16() {
            global::System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.HyperLink();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "HyperLinkImage";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "Arial",
                    "Helvetica",
                    "sans-serif"};
            @__ctrl.Font.Bold = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control16);
            return @__ctrl;
        }

        /// <summary>
        /// Binds the lstDataAlert text link: the address comes from Url, and the text and tooltip
        /// come from TreatmentLabel.
        /// </summary>
        public void @__DataBinding__control16(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.HyperLink @__ctrl;
            @__ctrl = ((System.Web.UI.WebControls.HyperLink)(sender));

#line 100 "..\..\..\Masters\Editions\Controls\Header.ascx"
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
#line default
#line hidden

#line 100 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.NavigateUrl = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Url"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 100 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden

#line 100 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ToolTip = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.TreatmentLabel"), System.Globalization.CultureInfo.CurrentCulture);

#line default
#line hidden
        }

        /// <summary>
        /// Builds one lstDataAlert item as a two-cell table holding the image link and the text
        /// link, added in the order they render.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control14(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));


            // The opening markup sets the 100-pixel left cell; it must be added before the image
            // link that sits inside it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <table>\r\n            <tr>\r\n            <td style=\"width:10" +
                        "0px\" align=\"left\">\r\n            "));

            System.Web.UI.WebControls.HyperLink @__ctrl1 = this.@__BuildControl__control15();

#line 99 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__parser.AddParsedSubObject(@__ctrl1);

#line default
#line hidden
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width:200px\" align=\"ri" +
                        "ght\">\r\n            "));

            global::System.Web.UI.WebControls.HyperLink @__ctrl2 = this.@__BuildControl__control16();

#line 100 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__parser.AddParsedSubObject(@__ctrl2);

#line default
#line hidden
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            </tr>\r\n            </table>\r\n    " +
                        "        \r\n            "));
        }

        /// <summary>
        /// Header style for lstDataAlert, matching the other two lists.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control17(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 97 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None;

#line default
#line hidden

#line 97 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.CssClass = "DataListHeader";

#line default
#line hidden

#line 97 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(80)))), ((int)(((byte)(124)))), ((int)(((byte)(209)))));

#line default
#line hidden

#line 97 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.Font.Bold = true;

#line default
#line hidden

#line 97 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ForeColor = System.Drawing.Color.White;

#line default
#line hidden
        }

        /// <summary>
        /// Item cell style for lstDataAlert: centred content on a transparent background.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control18(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 93 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;

#line default
#line hidden

#line 93 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.Transparent;

#line default
#line hidden
        }

        /// <summary>
        /// Footer style for lstDataAlert: transparent background with bold white text.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control19(System.Web.UI.WebControls.TableItemStyle @__ctrl) {

#line 101 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.BackColor = System.Drawing.Color.Transparent;

#line default
#line hidden

#line 101 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.Font.Bold = true;

#line default
#line hidden

#line 101 "..\..\..\Masters\Editions\Controls\Header.ascx"
            @__ctrl.ForeColor = System.Drawing.Color.White;

#line default
#line hidden
        }

        /// <summary>
        /// Creates lstDataAlert, stores it in the inherited field, and configures a one-column
        /// layout like lstDataSheet.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DataList @__BuildControllstDataAlert() {
            global::System.Web.UI.WebControls.DataList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DataList();

#line 96 "..\..\..\Masters\Editions\Controls\Header.ascx"
            // Assigned before configuration, so the inherited field and the panel's child are the
            // same object.
            this.lstDataAlert = @__ctrl;

#line default
#line hidden
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(@__BuildControl__control14);
            @__ctrl.ID = "lstDataAlert";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            // One column with horizontal direction means items stack one per row.
            @__ctrl.RepeatColumns = 1;
            @__ctrl.CellPadding = 4;
            @__ctrl.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(51)))), ((int)(((byte)(51)))), ((int)(((byte)(51)))));
            this.@__BuildControl__control17(@__ctrl.HeaderStyle);
            this.@__BuildControl__control18(@__ctrl.ItemStyle);
            this.@__BuildControl__control19(@__ctrl.FooterStyle);
            return @__ctrl;
        }

        /// <summary>
        /// Creates PnlBarreList, a left-aligned panel fixed at 974 by 200 pixels. It fills the
        /// panel with a one-row table whose three 300-pixel, top-aligned cells hold
        /// lstDataStatique, lstDataSheet and lstDataAlert from left to right.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlBarreList() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();

#line 116 "..\..\..\Modules\Editions\WebUI\DefaultEditions.aspx"
            // The panel is published through the inherited field before its children are added, so
            // the page class can reach it, for example to hide it.
            this.PnlBarreList = @__ctrl;

#line default
#line hidden
            // Binding the panel to this page makes URL resolution inside it use the page's
            // directory.
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlBarreList";
            @__ctrl.Visible = true;
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));


            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table  border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r" +
                        "\n            <td align=\"left\" style=\"width:300px\"  valign=\"top\">\r\n " +
                        "           "));

            // Each list is built just before it is added, between the literal that opens its cell
            // and the literal that closes it. The order of these add calls is the left-to-right
            // column order on screen.
            global::System.Web.UI.WebControls.DataList @__ctrl1 = this.@__BuildControllstDataStatique();

#line 119 "..\..\..\Modules\Editions\WebUI\DefaultEditions.aspx"
            @__parser.AddParsedSubObject(@__ctrl1);

#line default
#line hidden
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td  align=\"left\" style=\"width" +
                        ":300px\" valign=\"top\">\r\n            "));

            global::System.Web.UI.WebControls.DataList @__ctrl2 = this.@__BuildControllstDataSheet();

#line 123 "..\..\..\Modules\Editions\WebUI\DefaultEditions.aspx"
            @__parser.AddParsedSubObject(@__ctrl2);

#line default
#line hidden
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td  align=\"left\" style=\"width" +
                        ":300px\" valign=\"top\">\r\n            "));

            global::System.Web.UI.WebControls.DataList @__ctrl3 = this.@__BuildControllstDataAlert();

#line 127 "..\..\..\Modules\Editions\WebUI\DefaultEditions.aspx"
            @__parser.AddParsedSubObject(@__ctrl3);

#line default
#line hidden
            // This literal closes the last cell, the row and the table, so it must stay the final
            // child of the panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n          </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Runs when the master page instantiates the ContentPlaceHolder1 content, and places the
        /// panel there between whitespace literals.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlContent1(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));


            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));

            System.Web.UI.WebControls.Panel @__ctrl1 = this.@__BuildControlPnlBarreList();

#line 116 "..\..\..\Modules\Editions\WebUI\DefaultEditions.aspx"
            @__parser.AddParsedSubObject(@__ctrl1);

#line default
#line hidden
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }

        /// <summary>
        /// Configures the page object itself: its master page, title and culture, and the single
        /// content template it supplies.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_editions_webui_defaulteditions_aspx @__ctrl) {


            // ASP.NET only accepts a master page file early in the lifecycle, before PreInit ends;
            // setting it here, during framework initialization, keeps within that window.
            @__ctrl.MasterPageFile = "~/Masters/Editions/Default.master";
            @__ctrl.Title = "Untitled Page";
            // Runs InitializeCulture before any child control exists, so any culture it sets is in
            // place when bindings later convert values with CurrentCulture.
            @__ctrl.InitializeCulture();
            // The key must match a ContentPlaceHolder ID in Default.master. The template is only
            // stored here and runs when the master builds that placeholder.
            this.AddContentTemplate("ContentPlaceHolder1", new System.Web.UI.CompiledTemplateBuilder(this.@__BuildControlContent1));
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));


            // Only whitespace is added outside the content template, because a page with a master
            // page may hold nothing else at top level.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n"));
        }

        /// <summary>
        /// Builds the page during its lifecycle: the base initialization first, then the control
        /// tree, then the shared file dependencies.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
            // The static list built once in the constructor is attached again for each request.
            this.AddWrappedFileDependencies(ASP.modules_editions_webui_defaulteditions_aspx.@__fileDependencies);
        }

        /// <summary>
        /// Returns a fixed value identifying this page type, used for instance in view state
        /// checks. Changing it changes the page's type identity.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return -603673756;
        }

        /// <summary>
        /// Serves a request by running the standard page lifecycle in the base class, which in turn
        /// calls FrameworkInitialize above.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}


namespace Modules.Editions.WebUI {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Globalization;
    
    
    public partial class Modules_Editions_WebUI_NbInclusionPatient : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        // The controls are declared and built in NbInclusionPatient.aspx.cs.
        
        protected ProfileCommon Profile {
            // Gives typed access to the current request's profile. A non-null profile of another
            // type makes the cast throw InvalidCastException.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// Typed access to the current request's application object, cast to the global.asax class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Session is available here because the class implements IRequiresSessionState.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            // Runs on every load, postbacks included, and overwrites the "Numtraitement" session
            // entry with the NBINCLUSIONPATIENTSTREAT constant, replacing any value stored under
            // that key earlier in the session.
            Session["Numtraitement"] =  Objects.Commun.Commun.NBINCLUSIONPATIENTSTREAT;
        }
    }
}
