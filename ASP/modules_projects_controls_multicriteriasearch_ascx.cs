/*
 * Builds the whole child control tree of the multicriteria search user control when ASP.NET
 * initializes it. FrameworkInitialize hands the control a string resource that the first
 * constructor cached in static fields, then calls __BuildControlTree, which calls one builder per
 * panel: the top menu, the search form, the two result lists, the detail area and an empty strip.
 * Each panel builder calls one builder per child control and puts literal HTML table markup
 * between the children, so child order is render order. Every builder stores its control in the
 * inherited member of the same name and wires its events to handlers of the base class. After
 * that, the code-behind works only through those members.
 */
namespace ASP {
    using System;
    
    
    /// <summary>
    ///modules_projects_controls_multicriteriasearch_ascx
    ///</summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_multicriteriasearch_ascx : Modules.Projects.Controls.Modules_Projects_Controls_MulticriteriaSearch {
        
        /// <summary>
        /// Static, so every instance of the control in the application domain shares it. It becomes
        /// true once a constructor has loaded the string resource, and later constructors then skip
        /// the load.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the string resource read by the first constructor. FrameworkInitialize passes it
        /// to SetStringResourcePointer on every instance, so the detail panel's
        /// CreateResourceBasedLiteralControl can take markup from it. It is typed object because
        /// this code only passes it along and never reads into it.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        ///modules_projects_controls_multicriteriasearch_ascx Constructor
        ///</summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_multicriteriasearch_ascx() {
            // Sets the application-relative path of the markup file this control belongs to.
            // ASP.NET resolves this control's relative URLs and template paths against it.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/MulticriteriaSearch.ascx";
            // A first-instance check: the resource is read only while the flag is false, so the
            // read normally happens once per application domain rather than once per request.
            if ((global::ASP.modules_projects_controls_multicriteriasearch_ascx.@__initialized == false)) {
                // ReadStringResource loads the resource kept with this type. It must be stored
                // before FrameworkInitialize uses it, and the constructor always runs before the
                // framework calls FrameworkInitialize.
                global::ASP.modules_projects_controls_multicriteriasearch_ascx.@__stringResource = this.ReadStringResource();
                // The flag is set only after the resource field has been assigned, so a later
                // instance that sees true also finds the field filled.
                global::ASP.modules_projects_controls_multicriteriasearch_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Every __BuildControl method here follows the same steps: create the control, store it in
        /// the inherited member so the handlers can reach it, set SkinID, apply the page theme's
        /// skin, then set ID and any explicit properties and wire events. Explicit properties are
        /// assigned after ApplyStyleSheetSkin, so they win over anything the skin sets for the same
        /// property. DebuggerNonUserCode makes the debugger step over these methods.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSave() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnSave = @__ctrl;
            // SkinID must be set before ApplyStyleSheetSkin, because that call looks up the skin
            // by this ID in the page's theme.
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            // A click raises Click on the server, which runs ImgBtnSave_Click from the base class.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnCancel() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            // Wired to ImgBtnCancel_Click in the base class; no other property is set after the
            // skin.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnCollapse() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnCollapse = @__ctrl;
            @__ctrl.SkinID = "ImgBtnCollapse";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCollapse";
            // Starts visible, while ImgBtnExpand starts hidden, so at first only the collapse
            // button of the pair shows. Nothing in this code changes either flag later.
            @__ctrl.Visible = true;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCollapse_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExpand() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnExpand = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExpand";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExpand";
            // Starts hidden, the opposite of ImgBtnCollapse. Both buttons sit in the same table
            // cell, so whichever one is visible takes that spot.
            @__ctrl.Visible = false;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExpand_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlMenuPrincipale() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlMenuPrincipale = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuPrincipale";
            // AutoUpdateAfterCallBack makes Anthem re-render this panel and send its markup back
            // after each callback. Server-side changes to its children, such as the Visible flags
            // of the collapse and expand buttons, therefore reach the browser without a full
            // postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            // The panel is 602 px wide around a 600 px table whose two 300 px cells fill it
            // exactly (300 + 300 = 600). The panel height of 20 px matches the table's inline
            // height.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(602, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor.AddParsedSubObject in document order, so
            // the output is: table start, save and cancel in the left-aligned cell, collapse and
            // expand in the right-aligned cell, table end.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width:" +
                        " 600px; height: 20px\">\r\n        <tr>\r\n            <td style=\"width: 300px" +
                        "\" align=\"left\">\r\n                "));
            global::Anthem.ImageButton @__ctrl1;
            // Save and cancel are added back to back with no literal between them, so they render
            // side by side with no whitespace gap.
            @__ctrl1 = this.@__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(@__ctrl1);
            global::Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 300px\" align=\"right\">\r\n         " +
                        "   "));
            global::Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.@__BuildControlImgBtnCollapse();
            @__parser.AddParsedSubObject(@__ctrl3);
            global::Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnExpand();
            @__parser.AddParsedSubObject(@__ctrl4);
            // Closes the row and the table opened by the first literal. Moving a child after this
            // line would render it outside the table.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n    </table>\r\n"));
            // Returns the filled panel; __BuildControlTree attaches it to this control.
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblProductLabel() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblProductLabel = @__ctrl;
            // The caption labels of the search form use the LblDetailTitle skin. Bold is set after
            // the skin, so the caption stays bold whatever the skin says.
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProductLabel";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtProductLabel() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtProductLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtProductLabel";
            // 230 px fits inside the 450 px input column of PnlFind's table, as do the second text
            // box and the laboratory drop-down.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(230, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblTherapeuticClass() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblTherapeuticClass = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTherapeuticClass";
            @__ctrl.Font.Bold = true;
            // Text is explicitly empty here; this builder gives the caption no text.
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtTherapeuticClass() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtTherapeuticClass = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtTherapeuticClass";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(230, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.CheckBox @__BuildControlChkLaboratory() {
            global::Anthem.CheckBox @__ctrl;
            @__ctrl = new global::Anthem.CheckBox();
            this.ChkLaboratory = @__ctrl;
            @__ctrl.SkinID = "ChkStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkLaboratory";
            // AutoCallBack makes Anthem send a callback as soon as the box is ticked or cleared,
            // so ChkLaboratory_CheckedChanged runs on the server right away instead of on the next
            // submit.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Text = "";
            @__ctrl.CheckedChanged += new System.EventHandler(this.ChkLaboratory_CheckedChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpLaboratory() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpLaboratory = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpLaboratory";
            // Starts disabled. Nothing in this builder enables it, so it stays unusable until
            // server code sets Enabled.
            @__ctrl.Enabled = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(230, System.Web.UI.WebControls.UnitType.Pixel);
            // Font.Size takes a FontUnit, so an absolute 10 px size is expressed by wrapping a
            // pixel Unit.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.CheckBox @__BuildControlChkInternalProduct() {
            global::Anthem.CheckBox @__ctrl;
            @__ctrl = new global::Anthem.CheckBox();
            this.ChkInternalProduct = @__ctrl;
            @__ctrl.SkinID = "ChkStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Unlike ChkLaboratory, it has no AutoCallBack and no handler. Ticking it causes no
            // server round trip; its Checked state reaches the server only with the next callback
            // or postback, such as a BtnSearch click.
            @__ctrl.ID = "ChkInternalProduct";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlBtnSearch() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.BtnSearch = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSearch2";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "BtnSearch";
            // Height and width are fixed at 16 × 16 px after the skin is applied, so they override
            // any size the ImgBtnSearch2 skin gives.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            // BtnSearch_Click in the base class handles the click. At that point the server sees
            // the current values of the text boxes, the checkboxes and the drop-down.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.BtnSearch_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlFind() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlFind = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFind";
            // AutoUpdateAfterCallBack re-renders the search form after each callback, so
            // server-side changes to its inputs, including DrpLaboratory's Enabled state, become
            // visible without a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            // The 600 px panel holds a 600 px table made of a 150 px caption column and a 450 px
            // input column (150 + 450 = 600).
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(600, System.Web.UI.WebControls.UnitType.Pixel);
            // The form is laid out as four rows: product label, therapeutic class, laboratory
            // checkbox with its drop-down, and the internal-product checkbox.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width:" +
                        " 600px;\">\r\n        <tr>\r\n            <td style=\"width: 150px;\">\r\n    " +
                        "            "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblProductLabel();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 450px;\">\r\n                "));
            System.Web.UI.WebControls.TextBox @__ctrl2;
            @__ctrl2 = this.@__BuildControlTxtProductLabel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td style=\"width: 150px;\"" +
                        ">\r\n                "));
            System.Web.UI.WebControls.Label @__ctrl3;
            @__ctrl3 = this.@__BuildControlLblTherapeuticClass();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 450px;\">\r\n                "));
            System.Web.UI.WebControls.TextBox @__ctrl4;
            @__ctrl4 = this.@__BuildControlTxtTherapeuticClass();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td style=\"width: 150px" +
                        "\">\r\n                "));
            global::Anthem.CheckBox @__ctrl5;
            @__ctrl5 = this.@__BuildControlChkLaboratory();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 450px\">\r\n                "));
            global::Anthem.DropDownList @__ctrl6;
            @__ctrl6 = this.@__BuildControlDrpLaboratory();
            @__parser.AddParsedSubObject(@__ctrl6);
            // The last row is a single cell with colspan 2, so ChkInternalProduct spans both
            // columns and has no separate caption cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td align=\"left\" colsp" +
                        "an=\"2\">\r\n                    "));
            global::Anthem.CheckBox @__ctrl7;
            @__ctrl7 = this.@__BuildControlChkInternalProduct();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n    </table>\r\n"));
            // BtnSearch is added after the table closes, so it renders below the form rows. The
            // panel's right alignment places this inline image button at the right edge.
            global::Anthem.ImageButton @__ctrl8;
            @__ctrl8 = this.@__BuildControlBtnSearch();
            @__parser.AddParsedSubObject(@__ctrl8);
            // Returns the panel holding the table and the search button.
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblSearchResult() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblSearchResult = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSearchResult";
            @__ctrl.Font.Bold = true;
            // Font.Names takes an array of family names; this one-element array asks for verdana
            // alone.
            @__ctrl.Font.Names = new string[1] {
                    "verdana"};
            // 11 px bold, set after the LblStandard skin so the skin cannot change it.
            // LblSelectedResult uses the same settings, so the two list captions match.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox @__BuildControlLstSearchResult() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.LstSearchResult = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstSearchResult";
            // Multiple selection lets several entries be chosen at once. SelectedIndexChanged
            // fires when the selection differs from the previous request, not once per item.
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.AutoUpdateAfterCallBack = true;
            // With AutoCallBack and AutoUpdateAfterCallBack both set, each selection change sends
            // a callback that runs LstSearchResult_SelectedIndexChanged, and the list is
            // re-rendered in the response.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
            // 290 px wide and 300 px tall: it fills the 290 px left cell of PnlBody's table and
            // matches the panel's height.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(290, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.LstSearchResult_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSelectDroite() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnSelectDroite = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectDroite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectDroite";
            // ImgBtnSelectDroite and ImgBtnSelectGauche sit stacked in the 20 px middle column
            // between the two lists. Which list each one acts on is decided by its Click handler
            // in the base class.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectDroite_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSelectGauche() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnSelectGauche = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectGauche";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectGauche";
            // Wired to ImgBtnSelectGauche_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectGauche_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblSelectedResult() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblSelectedResult = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSelectedResult";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[1] {
                    "verdana"};
            // Same font family, size and weight as LblSearchResult, set after the skin.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox @__BuildControlLstSelectedResult() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.LstSelectedResult = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstSelectedResult";
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.AutoUpdateAfterCallBack = true;
            // Like the search list, it calls back on every selection change, here to
            // LstSelectedResult_SelectedIndexChanged, and re-renders afterwards.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
            // 280 px matches the right cell of PnlBody's table. The three columns add up to 290 +
            // 20 + 280 = 590 px inside a 600 px table, which leaves 10 px of slack.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.LstSelectedResult_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlBody() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlBody = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlBody";
            // Re-rendered after each callback, so items moved between the two lists appear at
            // once.
            @__ctrl.AutoUpdateAfterCallBack = true;
            // 300 px tall, the same height as both list boxes; the table inside uses height 100%
            // to fill it.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(600, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0" +
                        "\" style=\"width: 600px; height: 100%\">\r\n    <tr>\r\n        <td style=\"widt" +
                        "h: 290px\" align=\"left\" valign=\"middle\">\r\n            "));
            global::Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblSearchResult();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The line break puts each caption above its list within the same cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            global::Anthem.ListBox @__ctrl2;
            @__ctrl2 = this.@__BuildControlLstSearchResult();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        <td style=\"width: 20px\" align=\"left\" valign=\"middle\"" +
                        ">\r\n            "));
            global::Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.@__BuildControlImgBtnSelectDroite();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Only whitespace separates the two select buttons, so the cell's width of 20 px
            // decides whether they stack.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnSelectGauche();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 280px\" valign=\"mi" +
                        "ddle\" align=\"left\">\r\n            "));
            global::Anthem.Label @__ctrl5;
            @__ctrl5 = this.@__BuildControlLblSelectedResult();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            global::Anthem.ListBox @__ctrl6;
            @__ctrl6 = this.@__BuildControlLstSelectedResult();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// The detail area uses label pairs: a caption label with the LblDetailTitle skin and
        /// explicitly empty Text, followed by a data label with the LblDetailData skin and no Text
        /// at all. These builders give neither label any content.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblProductCode() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblProductCode = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProductCode";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataProductCode() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataProductCode = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Data labels set no Text and no explicit style beyond the skin.
            @__ctrl.ID = "LblDataProductCode";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblProductValue() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblProductValue = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProductValue";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataProductValue() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataProductValue = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataProductValue";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblChimicalLabel() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblChimicalLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblChimicalLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataChemicalLabel() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataChemicalLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataChemicalLabel";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblLaboratoryLabel() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblLaboratoryLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLaboratoryLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataLaboratoryLabel() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataLaboratoryLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataLaboratoryLabel";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblCompetitorFlagLabel() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblCompetitorFlagLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCompetitorFlagLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataCompetitorFlagLabel() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataCompetitorFlagLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCompetitorFlagLabel";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblTherapeuticClass1Label() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblTherapeuticClass1Label = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTherapeuticClass1Label";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataTherapeuticClass1Label() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataTherapeuticClass1Label = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataTherapeuticClass1Label";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblTherapeuticClass2Label() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblTherapeuticClass2Label = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTherapeuticClass2Label";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataTherapeuticClass2Label() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataTherapeuticClass2Label = @__ctrl;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataTherapeuticClass2Label";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control3() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ChimicalLabel";
            @__ctrl.HeaderText = "Compositions :";
            @__ctrl.SortExpression = "ChimicalLabel";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.BoundField @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control3();
            @__ctrl.Add(@__ctrl1);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVCompositions() {
            global::AnthemExtensions.GridView @__ctrl;
            @__ctrl = new global::AnthemExtensions.GridView();
            this.GVCompositions = @__ctrl;
            // ApplyStyleSheetSkin is called without a SkinID set first.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVCompositions";
            @__ctrl.ShowHeader = true;
            // With AutoGenerateColumns off, only the ChimicalLabel column is shown, whatever other
            // fields the bound data has. Binding data that has no ChimicalLabel field makes the
            // BoundField throw while rows are created.
            @__ctrl.AutoGenerateColumns = false;
            // Columns are added after AutoGenerateColumns is turned off and before the grid enters
            // the tree.
            this.@__BuildControl__control2(@__ctrl.Columns);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlDetail() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            // Re-rendered after each callback, so data labels filled by a selection-change handler
            // show up without a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            // Left-aligned and 602 px wide, the same width as the top menu panel. Its inner table
            // uses width 100% and a 10 px Verdana font for all detail text.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(602, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width:" +
                        " 100%; height: 100px;font-size:10px;font-family:Verdana\">\r\n        <t" +
                        "r>\r\n            <td style=\"width: 400px\" valign=\"top\">\r\n          " +
                        "          "));
            global::Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblProductCode();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            global::Anthem.Label @__ctrl2;
            @__ctrl2 = this.@__BuildControlLblDataProductCode();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl3;
            @__ctrl3 = this.@__BuildControlLblProductValue();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            global::Anthem.Label @__ctrl4;
            @__ctrl4 = this.@__BuildControlLblDataProductValue();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl5;
            @__ctrl5 = this.@__BuildControlLblChimicalLabel();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            global::Anthem.Label @__ctrl6;
            @__ctrl6 = this.@__BuildControlLblDataChemicalLabel();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl7;
            @__ctrl7 = this.@__BuildControlLblLaboratoryLabel();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            global::Anthem.Label @__ctrl8;
            @__ctrl8 = this.@__BuildControlLblDataLaboratoryLabel();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl9;
            @__ctrl9 = this.@__BuildControlLblCompetitorFlagLabel();
            @__parser.AddParsedSubObject(@__ctrl9);
            // The competitor-flag caption and its data label are added with no literal between
            // them, unlike the other pairs, so they render with no whitespace gap.
            global::Anthem.Label @__ctrl10;
            @__ctrl10 = this.@__BuildControlLblDataCompetitorFlagLabel();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl11;
            @__ctrl11 = this.@__BuildControlLblTherapeuticClass1Label();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            global::Anthem.Label @__ctrl12;
            @__ctrl12 = this.@__BuildControlLblDataTherapeuticClass1Label();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl13;
            @__ctrl13 = this.@__BuildControlLblTherapeuticClass2Label();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            global::Anthem.Label @__ctrl14;
            @__ctrl14 = this.@__BuildControlLblDataTherapeuticClass2Label();
            @__parser.AddParsedSubObject(@__ctrl14);
            // Takes a block of markup from the shared string resource, at offset 617 and 277
            // characters long, instead of an inline literal; the final true marks the block as
            // ASCII-only. This needs SetStringResourcePointer to have been called, which
            // FrameworkInitialize does before building the tree.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(617, 277, true));
            global::AnthemExtensions.GridView @__ctrl15;
            @__ctrl15 = this.@__BuildControlGVCompositions();
            // The compositions grid follows the resource block, so its rendered position depends
            // on that block's markup.
            @__parser.AddParsedSubObject(@__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(" \r\n        </div>   \r\n            </td>   \r\n        </tr>\r\n    </tab" +
                        "le>\r\n"));
            // Returns the detail panel with all label pairs and the grid attached.
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlEmptyDetail() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlEmptyDetail = @__ctrl;
            // Uses the PnlMenu skin and the 602 × 20 px size of the top menu panel. Its only
            // content is a line break, so it renders as an empty strip of that size.
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlEmptyDetail";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(602, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_projects_controls_multicriteriasearch_ascx @__ctrl) {
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlMenuPrincipale();
            // The parser accessor is taken on the control itself, not on a panel, so these
            // children become direct children of the user control.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnlFind();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl3;
            @__ctrl3 = this.@__BuildControlPnlBody();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl4;
            @__ctrl4 = this.@__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl5;
            @__ctrl5 = this.@__BuildControlPnlEmptyDetail();
            // PnlEmptyDetail is the last child; no literal follows it.
            @__parser.AddParsedSubObject(@__ctrl5);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Order matters: base initialization first, then the resource pointer, then the tree.
            // The detail panel's resource-based literal reads from the pointer while the tree is
            // built, so building the tree first would leave that literal without its source.
            base.FrameworkInitialize();
            // Hands this instance the resource that the constructor cached in the static field, so
            // every instance reads from the same object.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_multicriteriasearch_ascx.@__stringResource, 0);
            // Builds the tree into this instance during framework initialization, so the inherited
            // members are set before later page events and handlers run.
            this.@__BuildControlTree(this);
        }
    }
}
