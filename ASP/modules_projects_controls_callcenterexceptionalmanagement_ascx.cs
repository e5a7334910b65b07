/*
 * Builds the call-center exceptional management control as one table row, in this order: a patient
 * label and drop-down, a form label and drop-down, and a request image button. Two helpers create
 * the skinned labels and drop-downs. The tree builder stores each control in its base-class field
 * and wires the patient drop-down's selection change and the button's click to base-class
 * handlers. It then adds the controls between literal HTML fragments. FrameworkInitialize runs
 * this build after the base initialisation.
 */
namespace ASP {
    using System.Web.UI;

    /// <summary>
    /// Control class for CallCenterExceptionalManagement.ascx, in the form of the other compiled
    /// controls: the CallCenterExceptional page names this type, and the control existed in no
    /// form. It builds the controls its code-behind declares: patient, visit, open-form button.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_callcenterexceptionalmanagement_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_CallCenterExceptionalManagement {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_callcenterexceptionalmanagement_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/CallCenterExceptionalManagement.ascx";
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLbl(string id) {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            // SkinID is set before ApplyStyleSheetSkin because that call applies the skin that
            // SkinID names.
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList @__BuildControlDrp(string id) {
            global::Anthem.DropDownList @__ctrl = new global::Anthem.DropDownList();
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            // Width is set after the skin is applied, so the 250-pixel width replaces any width
            // from the skin.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Pixel(250);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_callcenterexceptionalmanagement_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            this.LblPatient = this.@__BuildControlLbl("LblPatient");
            this.DrpPatient = this.@__BuildControlDrp("DrpPatient");
            // Only the patient list calls back on its own. DrpForm gets no AutoCallBack or
            // handler, so its selection reaches the server only with another callback or postback.
            this.DrpPatient.AutoCallBack = true;
            this.DrpPatient.SelectedIndexChanged += new System.EventHandler(this.DrpPatient_SelectedIndexChanged);
            this.LblForm = this.@__BuildControlLbl("LblForm");
            this.DrpForm = this.@__BuildControlDrp("DrpForm");
            global::Anthem.ImageButton @__btn = new global::Anthem.ImageButton();
            this.ImgBtnFormRequest = @__btn;
            @__btn.SkinID = "ImgBtnFormRequestGrid";
            @__btn.ApplyStyleSheetSkin(this.Page);
            @__btn.ID = "ImgBtnFormRequest";
            // The button is built inline rather than through a helper, but it follows the same
            // order: skin first, then ID, then handler.
            @__btn.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFormRequest_Click);
            // Each control sits in its own cell, between the literal fragments. Adding or
            // reordering pieces without matching tags unbalances the table.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"2\" cellspacing=\"0\"><tr><td>"));
            @__parser.AddParsedSubObject(this.LblPatient);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.DrpPatient);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.LblForm);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.DrpForm);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.ImgBtnFormRequest);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr></table>\r\n"));
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // The tree is built only after base.FrameworkInitialize returns, which fills the
            // fields that the handlers read.
            this.@__BuildControlTree(this);
        }
    }
}
