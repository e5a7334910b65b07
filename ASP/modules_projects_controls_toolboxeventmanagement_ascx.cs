/*
 * Builds the event-management tool box when the control is initialized, adding six parts in render
 * order. They are a save/cancel menu, a project header, a new-event form, a paging menu, a
 * scrolling event list with a filter row above the grid, and a detail panel. Each part has its own
 * builder, which calls one builder per child, stores each named control in its code-behind field
 * and wires its handler. Literal HTML fragments between children open and close the layout tables,
 * so the order of the calls is the layout. Save, cancel and DrpEvent are standard WebForms
 * controls that post the page back; the Anthem drop-downs with AutoCallBack raise their handlers
 * by callback.
 */
namespace ASP {

    /// <summary>
    /// Control class for ToolBoxEventManagement.ascx, in the form of the other compiled controls: a compiled page
    /// names this type. It builds the control tree of the markup Modules/Projects/Controls/ToolBoxEventManagement.ascx.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_toolboxeventmanagement_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ToolBoxEventManagement {

        /// <summary>
        /// This path sets the control's directory to ~/Modules/Projects/Controls/, which the
        /// "../../../" image paths below count up from.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_toolboxeventmanagement_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ToolBoxEventManagement.ascx";
        }

        /// <summary>
        /// A standard ImageButton, so a click submits the whole form in a normal postback before
        /// ImgBtnSave_Click runs. SkinID comes before ApplyStyleSheetSkin because the skin is
        /// chosen by it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            // The handler is attached once per build, and the tree is built once per control
            // instance.
            @__ctrl.Click += this.ImgBtnSave_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Built like the save button, with its own skin and the ImgBtnCancel_Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += this.ImgBtnCancel_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The top menu is a plain Panel holding a one-cell table 946 × 20 px, with the save and
        /// cancel buttons side by side.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPanelGVRefMenu() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PanelGVRefMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelGVRefMenu";
            // Unit.Parse with the invariant culture reads "946px" as 946 pixels whatever the
            // server culture is. Every size in this file is parsed the same way.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("946px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 946px; height: 20px\">\n            <tr>\n                <td style=\"height: 20px\" valign=\"middle\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnSave());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnCancel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n            </tr>\n        </table>\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Project selector in the header's first 195 px cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpProject() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpProject = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpProject";
            // With AutoCallBack, picking another project sends a callback that raises
            // DrpProject_SelectedIndexChanged instead of a full postback. Width is set after the
            // skin, so the 195 px value wins.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("195px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.SelectedIndexChanged += this.DrpProject_SelectedIndexChanged;
            return @__ctrl;
        }

        /// <summary>
        /// The header holds four caption-and-value pairs: product, responsible, launch date and
        /// status. Captions use the LblDetailTitle skin and values use LblStandard. All eight
        /// labels start with empty text, so the header shows nothing until they are filled.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblProduct() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblProduct = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProduct";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Value half of the product pair; it shares the 350 px cell with its caption.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataProduct() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblDataProduct = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataProduct";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Caption of the responsible pair, which fills the first row's four-column cell together
        /// with LblDataResponsible.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblResponsible() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblResponsible = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblResponsible";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Value half of the responsible pair; it starts empty like the others.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataResponsible() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblDataResponsible = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataResponsible";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// A relative ImageUrl resolves from this control's directory. From
        /// ~/Modules/Projects/Controls/, the three "../" steps climb past Controls, Projects and
        /// Modules, so the image is read from ~/Images/Logo/. The image is drawn at 130 × 40 px
        /// whatever its own size.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Image @__BuildControlImgProject() {
            Anthem.Image @__ctrl = new Anthem.Image();
            this.ImgProject = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgProject";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px", System.Globalization.CultureInfo.InvariantCulture);
            // The path depends on the .ascx staying three folders below the application root;
            // AppRelativeVirtualPath in the constructor sets that base.
            @__ctrl.ImageUrl = "../../../Images/Logo/logo_zentator.bmp";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("40px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// The launch-date caption and its value label share the second row's 350 px cell, with no
        /// markup between them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblLaunchDate() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblLaunchDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLaunchDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Value half of the launch-date pair, empty at build time.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataLaunchDate() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblDataLaunchDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataLaunchDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// The status caption and its value label share the second row's four-column cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblStatusLabel() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblStatusLabel = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStatusLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Value half of the status pair, empty at build time.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblDataStatusLabel() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblDataStatusLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataStatusLabel";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Header panel, 944 px wide, laid out as a two-row table. Row one holds DrpProject (195
        /// px), the product pair (350 px), the responsible pair (colspan 4), and the logo cell,
        /// whose rowspan of 2 also covers row two. Row two therefore has one cell fewer: an empty
        /// 200 px cell, the launch-date pair, and the status pair (colspan 4). A cell added to row
        /// one needs a matching cell in row two, apart from the spanned logo cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlHeader() {
            Anthem.Panel @__ctrl = new Anthem.Panel();
            this.PnlHeader = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlHeader";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("944px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 944px\">\n    <tr>\n        <td style=\"width: 195px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpProject());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n        <td style=\"width: 350px; height: 20px\">\n         "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblProduct());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n         "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblDataProduct());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n       </td>\n        <td colspan=\"4\" style=\"height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblResponsible());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblDataResponsible());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n        <td style=\"width: 184px; height: 20px\" rowspan=\"2\" align=\"right\">\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgProject());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\n        </td>\n    </tr>\n    <tr>       \n        <td style=\"width: 200px\">\n        </td>\n        <td style=\"width: 350px\">\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblLaunchDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblDataLaunchDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td colspan=\"4\">\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblStatusLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblDataStatusLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        \n    </tr>\n</table>\n"));
            return @__ctrl;
        }

        /// <summary>
        /// All eight captions in the new-event form are standard Labels with fixed text, bold and
        /// 10 px. Those properties are set after the skin is applied, so they override what
        /// LblStandard gives.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblEvent() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblEvent = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEvent";
            // Assigned after ApplyStyleSheetSkin, so bold holds even if the skin sets a weight.
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Event";
            // FontUnit.Parse with the invariant culture yields a 10-pixel font size regardless of
            // server culture.
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Event list in the first form row's two-column cell, 290 px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpEvent() {
            System.Web.UI.WebControls.DropDownList @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpEvent = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpEvent";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("290px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            // Unlike the Anthem role lists beside it, DrpEvent is a standard list with
            // AutoPostBack, so changing the event submits the whole page and raises
            // DrpEvent_SelectedIndexChanged in a full postback.
            @__ctrl.AutoPostBack = true;
            @__ctrl.SelectedIndexChanged += this.DrpEvent_SelectedIndexChanged;
            return @__ctrl;
        }

        /// <summary>
        /// Caption for the calling role. Its 150 px width plus the 150 px role list fill the 300 px
        /// cell: 150 + 150 = 300.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCallingRole() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCallingRole = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallingRole";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Role";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Calling-role list, sitting next to its caption in the first row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpCallingRole() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpCallingRole = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCallingRole";
            // With AutoCallBack, a new role choice raises DrpCallingRole_SelectedIndexChanged by
            // callback, without reloading the page.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.SelectedIndexChanged += this.DrpCallingRole_SelectedIndexChanged;
            return @__ctrl;
        }

        /// <summary>
        /// Actor caption, 70 px. It sits between non-breaking spaces in its 300 px cell, followed
        /// by the 190 px actor list, so 70 + 190 = 260 px plus the spaces.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCallingActor() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCallingActor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallingActor";
            @__ctrl.Font.Bold = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("70px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Text = "Actor";
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// The calling actor list has no handler and no AutoCallBack, so a change here sends
        /// nothing by itself. No items are added here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpCallingActor() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpCallingActor = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCallingActor";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("190px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Its cell spans two columns, which with the three cells after it gives row two the same
        /// five columns as the other rows.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblEventDate() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblEventDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEventDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date";
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Event date picker in row two's 300 px cell; no skin is named, so ApplyStyleSheetSkin
        /// applies any default one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Privetec.Web.Controls.DatePicker @__BuildControlDTPEventDate() {
            Privetec.Web.Controls.DatePicker @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPEventDate";
            // Two paths here are relative ("../../../Images/...") and two are app-relative
            // ("~/Images/..."). The relative ones reach ~/Images only when counted from
            // ~/Modules/Projects/Controls/.
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = ((Privetec.Web.Controls.DatePicker.CalendarDisplay)(3));
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Concerning-side role caption, built like the calling one with the same fixed "Role" text
        /// and 150 px width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblConcerningRole() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblConcerningRole = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConcerningRole";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Role";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Concerning-role list. Like the calling-role list, it uses AutoCallBack and raises its
        /// own handler, DrpConcerningRole_SelectedIndexChanged, by callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpConcerningRole() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpConcerningRole = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpConcerningRole";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.SelectedIndexChanged += this.DrpConcerningRole_SelectedIndexChanged;
            return @__ctrl;
        }

        /// <summary>
        /// Concerning actor caption, 70 px, laid out like the calling actor caption in row two's
        /// last cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblConcerningActor() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblConcerningActor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConcerningActor";
            @__ctrl.Font.Bold = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("70px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Text = "Actor";
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// The concerning actor list is 189 px wide, with no handler and no AutoCallBack; its
        /// selection goes to the server only with some other request.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpConcerningActor() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpConcerningActor = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpConcerningActor";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("189px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Category caption in the first cell of the third form row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCategory() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCategory = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCategory";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Catégorie";
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// A standard DropDownList without AutoPostBack or a handler, so the chosen category
        /// reaches the server only when another control posts the page.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpCategory() {
            System.Web.UI.WebControls.DropDownList @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpCategory = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCategory";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Comment caption, 150 px. It shares a two-column cell with the comment box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblComment() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Commentaire";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Single-line comment box, 421 × 20 px. With its 150 px caption, the pair takes 571 px of
        /// the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtComment() {
            System.Web.UI.WebControls.TextBox @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.SingleLine;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("421px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// New-event form: a 946 × 70 px table of three rows, each spanning five columns. Row one
        /// is 1 + 2 + 1 + 1 (event caption, event list, calling role, calling actor). Row two is 2
        /// + 1 + 1 + 1 (date caption, picker, concerning role, concerning actor). Row three is 1 +
        /// 2 + 2 (category caption, category list, comment). A colspan change in one row must keep
        /// its total at five.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlNew() {
            Anthem.Panel @__ctrl = new Anthem.Panel();
            this.PnlNew = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNew";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("946px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 946px; height: 70px\">\n        <tr>\n            <td align=\"left\" style=\"width:80px\" colspan=\"1\" valign=\"middle\">\n                                  "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblEvent());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n            <td align=\"left\" colspan=\"2\" valign=\"middle\">\n                                  "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpEvent());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n            <td align=\"left\" style=\"width: 300px\" valign=\"middle\">\n                                  "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblCallingRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpCallingRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n            <td align=\"left\" style=\"width: 300px\" valign=\"middle\">\n                                  &nbsp;"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblCallingActor());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpCallingActor());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        </tr>\n        \n        <tr>\n            <td align=\"left\" style=\"width: 80px\" colspan=\"2\" valign=\"middle\">\n                                  "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblEventDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n            <td align=\"left\" style=\"width: 300px\" valign=\"top\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDTPEventDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("  \n            </td>\n            <td align=\"left\" style=\"width: 300px\" valign=\"top\">\n                                  "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblConcerningRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpConcerningRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n            <td align=\"left\" style=\"width: 300px\" valign=\"top\">\n                                  &nbsp;"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblConcerningActor());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpConcerningActor());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        </tr>\n        <tr>\n            <td align=\"left\" style=\"width:80px\" colspan=\"1\" valign=\"top\">\n                                  "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblCategory());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n            <td align=\"left\" colspan=\"2\" valign=\"top\">\n                                  "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpCategory());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n            <td align=\"left\" valign=\"top\" colspan=\"2\">\n                                  "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblComment());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtComment());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        </tr>\n    </table>\n                      \n "));
            return @__ctrl;
        }

        /// <summary>
        /// Export button, first in the grid menu's left cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // The 20 px height is set after the skin, so it overrides any height the skin gives.
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Click += this.ImgBtnExport_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Debut, Prés, Suiv and Fin are built alike: Anthem image buttons whose skin ID equals
        /// their control ID, each wired to a handler of the matching name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += this.ImgBtnDebut_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The skin and ID carry an accented letter; skin lookup uses this exact string.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += this.ImgBtnPrés_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Rendered third of the four navigation buttons, after ImgBtnPrés.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += this.ImgBtnSuiv_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Last navigation button, rendered just before the left cell closes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += this.ImgBtnFin_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Grid menu: a 946 px table whose 270 px left cell holds the export button and the four
        /// navigation buttons, in that order. The 300 px and 375 px cells after it are empty, and
        /// 270 + 300 + 375 = 945 px of the 946 px table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlMenuGrid() {
            Anthem.Panel @__ctrl = new Anthem.Panel();
            this.PnlMenuGrid = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuGrid";
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("946px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n           \n     <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 946px;height: 20px;\">\n    <tr>\n        <td style=\"width: 270px; height: 20px;\" valign=\"middle\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnExport());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnDebut());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnPrés());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnSuiv());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFin());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n         </td>\n        <td style=\"width:300px; height: 20px;\" align=\"left\" valign=\"middle\">\n        </td>\n        <td valign=\"top\" style=\"height: 20px;width:375px\" align=\"right\">\n            &nbsp;</td>\n    </tr>\n</table>  \n   "));
            return @__ctrl;
        }

        /// <summary>
        /// None of the eight filter boxes has a SkinID, so each gets the theme's default skin for
        /// its type, and only ID and width differ. This one fills a two-column 240 px cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterEventDate() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterEventDate";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("240px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// First of the eight filter buttons; all use the ImgBtnFilter skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter0() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter0 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter0";
            // Every filter button in this row attaches ImgBtnFilter1_Click, so one method serves
            // all eight filters, and only its sender shows which one was clicked.
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Event filter, 280 px. With its 20 px button cell it spans 300 px, the width of the
        /// grid's Event column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterEventLabel() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterEventLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterEventLabel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("280px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Button beside the event filter, sharing the common filter handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Concerning-role filter: 130 + 20 = 150 px, the width of the grid's role column beneath
        /// it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterConcerningRoleLabel() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterConcerningRoleLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterConcerningRoleLabel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// ImageButton1 and ImageButton2 carry generic IDs, unlike the other filter buttons, but
        /// are wired the same way; lookups by ID must use these names.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImageButton1() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImageButton1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImageButton1";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Concerning-actor filter: 130 px plus a 20 px button cell, over the 150 px Concerning
        /// column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterConcerningActorLabel() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterConcerningActorLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterConcerningActorLabel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Button for the concerning-actor filter, on the shared handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImageButton2() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImageButton2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImageButton2";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Calling-role filter: 130 + 20 = 150 px, over the second "Role" column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterCallingRoleLabel() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterCallingRoleLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterCallingRoleLabel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Button for the calling-role filter, on the shared handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Calling-actor filter, over the 150 px Calling column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterCallingActorLabel() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterCallingActorLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterCallingActorLabel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Button for the calling-actor filter, on the shared handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter4() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Comment filter: 330 + 20 = 350 px, matching the Comment column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterComment() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterComment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterComment";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("330px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Button for the comment filter, on the shared handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter6() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter6";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Event-mode filter: 80 + 20 = 100 px, matching the EMode column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterEventModeLabel() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterEventModeLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterEventModeLabel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// ImgBtnFilter2 is rendered last. From left to right, the filter button IDs run
        /// ImgBtnFilter0, ImgBtnFilter1, ImageButton1, ImageButton2, ImgBtnFilter3, ImgBtnFilter4,
        /// ImgBtnFilter6, ImgBtnFilter2.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Filter row above the events grid: a 1610 × 20 px white panel with the CSS classes
        /// "ms-formlabel FixedFilter". Each filter box is paired with a 20 px button cell, and the
        /// widths add to 1610: 260 (240 px date cell plus button) + 300 + 4 × 150 + 350 + 100.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnllProjectFilter() {
            Anthem.Panel @__ctrl = new Anthem.Panel();
            this.PnllProjectFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllProjectFilter";
            // ColorTranslator.FromHtml accepts the named colour "White" as well as hex forms.
            @__ctrl.BackColor = System.Drawing.ColorTranslator.FromHtml("White");
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("1610px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px;width:1610px\">\n        <tr>\n        <td colspan=\"2\" style=\"width: 240px; height: 20px\">        \n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterEventDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td valign=\"middle\" align=\"center\" style=\"width: 20px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter0());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td style=\"width: 280px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterEventLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td valign=\"middle\" align=\"center\" style=\"width: 20px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter1());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n        <td style=\"width: 130px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterConcerningRoleLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td valign=\"middle\" align=\"center\" style=\"width: 20px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImageButton1());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td style=\"width: 130px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterConcerningActorLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td  valign=\"middle\" align=\"center\" style=\"width: 20px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImageButton2());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n        <td style=\"width: 130px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterCallingRoleLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td valign=\"middle\" align=\"center\" style=\"width: 20px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter3());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td style=\"width: 130px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterCallingActorLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td  valign=\"middle\" align=\"center\" style=\"width: 20px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter4());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td style=\"width: 330px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterComment());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n         </td> \n         <td valign=\"middle\" align=\"center\" style=\"width: 20px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter6());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>     \n        <td style=\"width: 80px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterEventModeLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>\n         <td valign=\"middle\" align=\"center\" style=\"width: 20px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter2());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        </td>   \n        </tr>\n    </table>\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Mailing button, built anew in every row of column 0, wired to Row_Mailing.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control59() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            // The button is made inside a row template, not in this control's own tree, so
            // TemplateControl ties it to this user control.
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnSendMailGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnMailing";
            @__ctrl.Click += this.Row_Mailing;
            return @__ctrl;
        }

        /// <summary>
        /// Template body for column 0. The grid calls it once per data row with that row's cell as
        /// container, so each row gets its own ImgBtnMailing between two whitespace literals, kept
        /// in no field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control58(System.Web.UI.Control @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControl__control59());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("             \n            "));
        }

        /// <summary>
        /// Column 0 of GVEvents, 20 px wide, holding the mailing button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control57() {
            System.Web.UI.WebControls.TemplateField @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control58));
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Edit button made inside each row of column 1, tied to this user control like the mailing
        /// button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control62() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEdit";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control61(System.Web.UI.Control @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControl__control62());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("             \n            "));
        }

        /// <summary>
        /// Column 1, 20 px wide, built from the edit-button template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control60() {
            System.Web.UI.WebControls.TemplateField @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control61));
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Delete button made inside each row of column 2, with the ImgBtnDeleteGrid skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control65() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDelete";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control64(System.Web.UI.Control @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControl__control65());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("             \n            "));
        }

        /// <summary>
        /// Column 2, 20 px wide, built from the delete-button template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control63() {
            System.Web.UI.WebControls.TemplateField @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control64));
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Column 3 is bound to EventKey but is hidden and 0 px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control66() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventKey";
            // A hidden field renders no cell, so the row's key stays available through DataKeys,
            // which the grid sets to EventKey.
            @__ctrl.Visible = false;
            @__ctrl.SortExpression = "EventKey";
            @__ctrl.HeaderText = "";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("0px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Column 4 shows EventDateLabel but sorts by EventDate, so GVEvents_Sorting receives
        /// "EventDate", the date field, as its sort expression rather than the label shown.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control67() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventDateLabel";
            @__ctrl.SortExpression = "EventDate";
            @__ctrl.HeaderText = "Date";
            return @__ctrl;
        }

        /// <summary>
        /// Column 5, Event, 300 px wide: the width the event filter box and its button add up to.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control68() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventLabel";
            @__ctrl.HeaderText = "Event";
            @__ctrl.SortExpression = "EventLabel";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("300px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Columns 6 and 8 share the header "Role"; column 6 is bound to ConcerningRoleLabel and
        /// column 8 to CallingRoleLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control69() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ConcerningRoleLabel";
            @__ctrl.SortExpression = "ConcerningRoleLabel";
            @__ctrl.HeaderText = "Role";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Column 7 shows ConcerningName under the header "Concerning", 150 px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control70() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ConcerningName";
            @__ctrl.HeaderText = "Concerning";
            @__ctrl.SortExpression = "ConcerningName";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Column 8, the calling-side role, with the same 150 px width as column 6.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control71() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "CallingRoleLabel";
            @__ctrl.SortExpression = "CallingRoleLabel";
            @__ctrl.HeaderText = "Role";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Column 9 shows CallingName under the header "Calling".
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control72() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "CallingName";
            @__ctrl.HeaderText = "Calling";
            @__ctrl.SortExpression = "CallingName";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Column 10, Comment, 350 px wide, matching its filter box plus button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control73() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Comment";
            @__ctrl.HeaderText = "Comment";
            @__ctrl.SortExpression = "Comment";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("350px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Column 11, the last column, shows EventModeLabel under the header "EMode" at 100 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control74() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventModeLabel";
            @__ctrl.HeaderText = "EMode";
            @__ctrl.SortExpression = "EventModeLabel";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("100px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Events grid, 944 px wide, with fixed columns and sorting. No SkinID is set, so
        /// ApplyStyleSheetSkin gives it any default GridView skin of the theme.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVEvents() {
            AnthemExtensions.GridView @__ctrl = new AnthemExtensions.GridView();
            this.GVEvents = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVEvents";
            @__ctrl.AllowSorting = true;
            // Each row's EventKey is kept in DataKeys, so the bound data must carry an EventKey
            // field, or binding throws.
            @__ctrl.DataKeyNames = new string[] { "EventKey" };
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("944px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = ((AnthemExtensions.RowClickEvent)(2));
            @__ctrl.AscImage = "";
            @__ctrl.DescImage = "";
            @__ctrl.HidePagerOnOnePage = false;
            @__ctrl.TotalRecordString = "";
            @__ctrl.UseCoolPager = false;
            @__ctrl.RowDataBound += this.GVEvents_RowDataBound;
            @__ctrl.SelectedIndexChanging += this.GVEvents_SelectedIndexChanging;
            @__ctrl.Sorting += this.GVEvents_Sorting;
            // Column indexes follow this add order: 0 mailing, 1 edit, 2 delete, 3 hidden
            // EventKey, 4 date, 5 event, 6 concerning role, 7 concerning name, 8 calling role, 9
            // calling name, 10 comment, 11 event mode. Adding a column anywhere shifts every later
            // index.
            @__ctrl.Columns.Add(this.__BuildControl__control57());
            @__ctrl.Columns.Add(this.__BuildControl__control60());
            @__ctrl.Columns.Add(this.__BuildControl__control63());
            @__ctrl.Columns.Add(this.__BuildControl__control66());
            @__ctrl.Columns.Add(this.__BuildControl__control67());
            @__ctrl.Columns.Add(this.__BuildControl__control68());
            @__ctrl.Columns.Add(this.__BuildControl__control69());
            @__ctrl.Columns.Add(this.__BuildControl__control70());
            @__ctrl.Columns.Add(this.__BuildControl__control71());
            @__ctrl.Columns.Add(this.__BuildControl__control72());
            @__ctrl.Columns.Add(this.__BuildControl__control73());
            @__ctrl.Columns.Add(this.__BuildControl__control74());
            // The header row's style is set after the columns, with left alignment and the CSS
            // classes "ms-formlabel FixedHeader".
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.HeaderStyle.CssClass = "ms-formlabel FixedHeader";
            return @__ctrl;
        }

        /// <summary>
        /// Event list panel, 946 px wide. A 944 × 305 px div with overflow:auto holds both the 1610
        /// px filter panel and the grid, so the two scroll together. Each scroll of the div calls
        /// the client function setScrollPos1().
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlEventList() {
            Anthem.Panel @__ctrl = new Anthem.Panel();
            this.PnlEventList = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlEventList";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("285px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("946px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    <div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 944px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 305px; BORDER-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos1();\">\n "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnllProjectFilter());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlGVEvents());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n</div>\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Detail label with no SkinID, so any default Label skin is applied first; font, size,
        /// colour and width set after it override that skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Font.Names = new string[] { "verdana" };
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px", System.Globalization.CultureInfo.InvariantCulture);
            // The red colour is read from its HTML name.
            @__ctrl.ForeColor = System.Drawing.ColorTranslator.FromHtml("Red");
            @__ctrl.Visible = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("270px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Bottom panel, 946 × 20 px with the PnlMenu skin, holding only LblDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlDetail() {
            Anthem.Panel @__ctrl = new Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("946px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblDetail());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Adds the six parts in render order, separated by newline literals; only the order of
        /// these calls decides where each part appears.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_toolboxeventmanagement_ascx @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n\n\n\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPanelGVRefMenu());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlHeader());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlNew());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlMenuGrid());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlEventList());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlDetail());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
        }

        /// <summary>
        /// Base setup runs first, then the tree is built, so every field assigned above is null
        /// until this has run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
