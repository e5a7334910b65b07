/*
 * Two pop-up user controls for a projects module, each paired with an ASP subclass that creates
 * its child controls, assigns them to the protected fields and wires the button handlers before
 * Page_Load runs. The first shows a message naming a patient and asks for a password. When the
 * typed text matches a stored parameter, it runs the action the opener left in Session["Message"],
 * reloads the opener and closes. The second edits a product's molecules: on first load it stores
 * ProductCode from the query string in session and fills a used list and an available list, and
 * its two arrow buttons delete or insert compositions, reload both lists and refresh the opener.
 * Both controls keep their state in fixed session keys, so two pop-ups of the same kind open in
 * one session share it.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.SessionState;
using Anthem;
using Resources;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    using Anthem;
    using BLL;
    using Objects.Commun;
    using Objects.Messages;
    using Objects.Projects;
    using System;
    using System.Collections.Generic;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Password-confirmation pop-up that runs a deletion prepared by the calling page, then
    /// refreshes that page and closes itself.
    /// </summary>
    public class Modules_Projects_Controls_ConfirmDeletePatient : System.Web.UI.UserControl
    {
        /// <summary>
        /// Anthem label that holds the confirmation message; its builder sets
        /// AutoUpdateAfterCallBack, so any text change made during a callback is sent back to the
        /// browser.
        /// </summary>
        protected Anthem.Label LblMsg;

        protected global::System.Web.UI.WebControls.Label LblPwd;

        /// <summary>
        /// Password-mode text box whose content ImgBtnValidate_Click compares against the stored
        /// parameter value.
        /// </summary>
        protected Anthem.TextBox TxtPwd;

        protected Anthem.ImageButton ImgBtnValidate;

        protected Anthem.ImageButton ImgBtnCancel;

        /// <summary>
        /// Typed access to the request's profile; in ProductComposition its Culture property
        /// chooses the language passed to the composition query.
        /// </summary>
        protected global::ProfileCommon Profile
        {
            get
            {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }

        /// <summary>
        /// Casts the running HttpApplication to the site's global application class.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance
        {
            get
            {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        /// <summary>
        /// Kept in session rather than view state, so it is shared by every page of the same
        /// session and survives postbacks.
        /// </summary>
        public string PatientLabel
        {
            // Returns "" rather than null when the key is absent, so Page_Load can HTML-encode and
            // insert the value without a null check.
            get
            {
                if (Session["Confirm_PatientLabel"] != null)
                {
                    return Session["Confirm_PatientLabel"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["Confirm_PatientLabel"] = value;
            }
        }

        /// <summary>
        /// Texts, tooltips and hover handling are set only on the first load and rely on the
        /// controls' view state to persist across callbacks; the pre-callback script is assigned on
        /// every request.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e)
        {

            if (!IsPostBack)
            {
                // The label is only replaced when the query string carries one; otherwise the
                // value already in session is reused, and an empty session yields "".
                if (Request.QueryString["PatientLabel"] != null)
                {
                    PatientLabel = Request.QueryString["PatientLabel"].ToString();
                }
                // The patient label is HTML-encoded before being put into the message because it
                // comes from the query string; "#1" in the resource text marks where the label
                // goes.
                this.LblMsg.Text = Resources.Messages.MsgDeleteAllinformationPatient.Replace("#1",HttpUtility.HtmlEncode(PatientLabel));
                // LblPwd is a plain WebControls label rather than an Anthem one, so it is not
                // re-rendered by a callback; setting its text once on the first load is enough.
                this.LblPwd.Text = Resources.Users.User_LblPassword;
                this.ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnValidate;
                this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

                // Commun.AddSurvol is applied to both buttons only on the first load here, whereas
                // ProductComposition applies it on every request.
                Objects.Commun.Commun.AddSurvol(this.ImgBtnValidate);
                Objects.Commun.Commun.AddSurvol(this.ImgBtnCancel);
            }
            // Set on every request, not only the first, so each callback from the validate button
            // disables the cancel button on the client while the request is in flight.
            this.ImgBtnValidate.PreCallBackFunction = "document.getElementById('" + this.ImgBtnCancel.ClientID + "').disabled=true";
        }

        /// <summary>
        /// Runs on the callback from the validate button. On a match, the stored action runs first,
        /// and only then are the reload and close scripts queued. If the action throws, neither
        /// script is queued and the window stays open.
        /// </summary>
        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
            // The typed text is compared against the value returned by
            // CommunManager.ParametersGet("Code", "09"); if they differ nothing happens and the
            // pop-up stays open with no message.
            if (CommunManager.ParametersGet("Code", "09").Value == this.TxtPwd.Text)
            {
                // The action to run is taken from Session["Message"], so the calling page must
                // have stored an Objects.Messages.Message there before opening this pop-up; if it
                // is absent the cast yields null and this line throws.
                if (((Objects.Messages.Message)(Session["Message"])).FunctionType == "FUNCTION")
                {
                    ((Objects.Messages.Message)Session["Message"]).Function();
                }
                // Assigning the opener's location to itself reloads the calling page so it
                // reflects the deletion; it needs a window.opener, so the control must be shown in
                // a window opened by script.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;", new object[0]));

                // Closing is queued after the reload script, so the opener is told to refresh
                // before this window goes away.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();", new object[0]));
            }
        }

        /// <summary>
        /// Closes the pop-up without running the stored action or refreshing the opener.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // No password check is made here; the stored Session["Message"] is left in place for
            // the opener to reuse or replace.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();", new object[0]));
        }
    }
}
namespace ASP
{
    /// <summary>
    /// Subclass bound to ConfirmDeletePatient.ascx. It creates the label, text box and two image
    /// buttons, stores them in the protected fields of the base class and attaches its Click
    /// handlers. Without it, those fields would stay null when Page_Load runs.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_confirmdeletepatient_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ConfirmDeletePatient
    {
        /// <summary>
        /// Static, so the string resource is read by the first instance created in the application
        /// domain and reused by all later ones.
        /// </summary>
        private static bool @__initialized;

        private static object @__stringResource;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_confirmdeletepatient_ascx()
        {
            // Setting the control's virtual path lets relative URLs and skin lookups resolve
            // against the .ascx location rather than the hosting page.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ConfirmDeletePatient.ascx";
            if ((global::ASP.modules_projects_controls_confirmdeletepatient_ascx.@__initialized == false))
            {
                global::ASP.modules_projects_controls_confirmdeletepatient_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_confirmdeletepatient_ascx.@__initialized = true;
            }
        }

        /// <summary>
        /// Each builder sets SkinID and applies the skin before assigning its own properties, so
        /// values set afterwards, such as ID or Text, override anything the skin supplies.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblMsg()
        {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblMsg = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblMsg";
            // Tells Anthem to render this label again after every callback, which is how a message
            // change could reach the browser without a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblPwd()
        {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblPwd = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPwd";
            // Set after ApplyStyleSheetSkin, so bold text holds even if the LblStandard skin says
            // otherwise.
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.TextBox @__BuildControlTxtPwd()
        {
            global::Anthem.TextBox @__ctrl;
            @__ctrl = new global::Anthem.TextBox();
            this.TxtPwd = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPwd";
            @__ctrl.AutoUpdateAfterCallBack = true;
            // In Password mode the browser masks the input and the server does not render the
            // value back, so after a failed attempt the box comes back empty.
            @__ctrl.TextMode = global::System.Web.UI.WebControls.TextBoxMode.Password;
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnValidate()
        {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnValidate = @__ctrl;
            @__ctrl.SkinID = "ImgBtnValidateWhite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnValidate";
            // This subscription is the only path by which ImgBtnValidate_Click is reached; the
            // method has no other caller.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnValidate_Click);
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnCancel()
        {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtnCancelWhite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Adds literal HTML and controls to this control in document order; that order alone
        /// decides where each control renders inside the layout table.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_projects_controls_confirmdeletepatient_ascx @__ctrl)
        {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens a 338 by 210 pixel table whose first row, 85 pixels high, holds the message
            // label.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
<table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""width: 338px; height: 210px;"">
    <tr>
        <td colspan=""3""   style=""height: 85px"">
           "));
            Anthem.Label @__ctrl1 = this.@__BuildControlLblMsg();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"3\" style=\"height: 20px;\" valign=\"bottom\" align=\"center\">\r\n            "));
            System.Web.UI.WebControls.Label @__ctrl2 = this.@__BuildControlLblPwd();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.TextBox @__ctrl3 = this.@__BuildControlTxtPwd();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the password row and opens the button row, preceded by a 4-pixel black rule
            // across the full width.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"3\" align=\"center\" valign=\"middle\">\r\n            <br />\r\n            <hr style=\"height: 4px; background-color: black ;width:100%\"  />\r\n               "));
            Anthem.ImageButton @__ctrl4 = this.@__BuildControlImgBtnValidate();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;\r\n                "));
            Anthem.ImageButton @__ctrl5 = this.@__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(" \r\n        </td>\r\n    </tr>\r\n</table>"));
        }

        /// <summary>
        /// The base initialization runs first, then the string resource is attached, and then the
        /// tree is built; the fields must all be set here because Page_Load dereferences them
        /// without null checks.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            // Points the control at the resource read once in the constructor, at offset 0.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_confirmdeletepatient_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
namespace Modules.Projects.Controls
{
    using Anthem;
    using BLL;
    using Objects.Commun;
    using Objects.Projects;
    using System;
    using System.Collections.Generic;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Pop-up that edits which molecules belong to a product by moving them between the used list
    /// on the left and the available list on the right.
    /// </summary>
    public class Modules_Projects_Controls_ProductComposition : System.Web.UI.UserControl
    {
        protected Anthem.ImageButton ImgBtnCancel;

        protected global::System.Web.UI.WebControls.Panel PanelEditMenu;

        protected Anthem.Label LblMolecule;

        /// <summary>
        /// Left list of molecules already used by the product; each item's text is ChimicalLabel
        /// and its value is ChimicalCode, which the delete handler reads.
        /// </summary>
        protected Anthem.ListBox LstMolecule;

        protected Anthem.ImageButton ImgBtnSelectDroite;

        protected Anthem.ImageButton ImgBtnSelectGauche;

        protected Anthem.Label LblAvailableMolecule;

        /// <summary>
        /// Right list of molecules that can still be added; its values are compared with
        /// LstMolecule values to keep the two lists disjoint.
        /// </summary>
        protected Anthem.ListBox LstAvailableMolecule;

        protected global::System.Web.UI.WebControls.Panel Pnl1;

        /// <summary>
        /// Auto-scrolling 600-pixel panel that holds only a line break.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel PnlDetail;

        protected global::ProfileCommon Profile
        {
            get
            {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }

        protected global::ASP.global_asax ApplicationInstance
        {
            get
            {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }

        /// <summary>
        /// Kept in session under "N_ProductCode", so every page in the same session sees the last
        /// product opened here.
        /// </summary>
        public string ProductCode
        {
            // Returns "" when no product has been set in this session, which makes both move
            // handlers skip their store calls.
            get
            {
                if (Session["N_ProductCode"] != null)
                {
                    return Session["N_ProductCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["N_ProductCode"] = value;
            }
        }

        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Runs on every request, including postbacks, unlike the tooltips set below.
            this.AddSabierToControls();
            // The lists are filled only here and by the two move handlers; on other postbacks they
            // keep whatever they held after the last callback.
            if ((this.Page.IsPostBack == false))
            {
                // The first load requires ProductCode in the query string; without it ToString()
                // on null throws.
                ProductCode = HttpContext.Current.Request.QueryString["ProductCode"].ToString();
                this.InitializationGlobalisation();

                // The used list must be filled first, because the available list is computed by
                // excluding what is already in it.
                this.FillLstMolecule();
                this.FillLstMoleculeDisponible();
            }
        }

        /// <summary>
        /// Loads every "MOLECULE" reference entry, sorts it, then keeps only items whose value is
        /// not in LstMolecule, so the two lists never share a value.
        /// </summary>
        private void FillLstMoleculeDisponible()
        {
            Commun.FillLstReferenciel("MOLECULE", LstAvailableMolecule);
            Commun.SortLst(LstAvailableMolecule, true);
            List<global::System.Web.UI.WebControls.ListItem> rmList = new List<global::System.Web.UI.WebControls.ListItem>();

            // Items cannot be removed from a collection while it is enumerated, so the ones to
            // keep are collected first and the list is rebuilt from them.
            foreach (global::System.Web.UI.WebControls.ListItem litem in LstAvailableMolecule.Items)
            {
                // Keeps an item only when no used item has the same value. For example, with
                // reference values A, B, C and used values A and C, only B remains.
                if (this.LstMolecule.Items.FindByValue(litem.Value) == null)
                    rmList.Add(litem);
            }

            // The list is emptied after the scan and refilled only with the kept items, keeping
            // the sorted order established above.
            LstAvailableMolecule.Items.Clear();

            foreach (global::System.Web.UI.WebControls.ListItem litem in rmList)
            {
                LstAvailableMolecule.Items.Add(litem);
            }
            // The list is rebuilt on the server during a callback, so it must be flagged to be
            // sent back to the browser.
            LstAvailableMolecule.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Rebuilds the used list from stored compositions of the current product, showing
        /// ChimicalLabel and keeping ChimicalCode as the value.
        /// </summary>
        private void FillLstMolecule()
        {
            this.LstMolecule.Items.Clear();
            // Queries compositions by product code in the profile culture, so the labels shown
            // follow the user's language setting.
            List<ProductComposition> listProductComposition = ProjectManager.ProductCompositionList("ProductCode", ProductCode, "", Profile.Culture);

            foreach (var productComposition in listProductComposition)
            {
                // Text and value come from different fields, so two molecules with the same label
                // still stay distinct by code.
                this.LstMolecule.Items.Add(new global::System.Web.UI.WebControls.ListItem(productComposition.ChimicalLabel, productComposition.ChimicalCode));
            }
            // Flagged for the same reason as the available list: it changes during callbacks.
            LstMolecule.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Applies Commun.AddSurvol to the three image buttons: cancel in the menu panel and the
        /// two arrows between the lists.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSelectDroite);
            Commun.AddSurvol(ImgBtnSelectGauche); 
        }

        /// <summary>
        /// Tooltips come from the shared Commun resources and are set only on the first load,
        /// relying on view state to keep them afterwards.
        /// </summary>
        private void InitializationGlobalisation()
        {
            this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            this.ImgBtnSelectDroite.ToolTip = Resources.Commun.ImgBtnSelectDroite;
            this.ImgBtnSelectGauche.ToolTip = Resources.Commun.ImgBtnSelectGauche;
        }

        /// <summary>
        /// Removes each selected molecule from the product; nothing is deleted when ProductCode is
        /// empty, but the lists are still refreshed.
        /// </summary>
        protected void ImgBtnSelectDroite_Click(object sender, ImageClickEventArgs e)
        {

            // With ProductCode empty, the loop is skipped, but both lists are still refilled and
            // the opener is still reloaded.
            if (string.IsNullOrEmpty(ProductCode) == false)
            {
                // Iterating from index 0 to Count - 1 is safe here because deletions go to the
                // store and the list itself is not changed inside the loop.
                for (int i = 0; i <= LstMolecule.Items.Count - 1; i++)
                {
                    if (LstMolecule.Items[i].Selected)
                    {
                        // Only ProductCode and ChimicalCode are filled on the object passed to the
                        // delete call with the "ChimicalCode" argument.
                        ProductComposition productComposition = new ProductComposition();

                        productComposition.ProductCode = ProductCode;
                        productComposition.ChimicalCode = LstMolecule.Items[i].Value;
                        ProjectManager.ProductCompositionDelete("ChimicalCode", productComposition);
                    }
                }
            }

            // Both lists are reloaded from the store afterwards so they show what was really
            // saved, then the opener is refreshed to match.
            this.FillLstMolecule();
            this.FillLstMoleculeDisponible();
            // Queued on every click, even when nothing was selected, so the opener reloads each
            // time; it needs a window.opener to work.
            Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");

        }

        /// <summary>
        /// Adds each selected available molecule to the product, stamping creation and modification
        /// with the current user and time.
        /// </summary>
        protected void ImgBtnSelectGauche_Click(object sender, ImageClickEventArgs e)
        {

            // The guard works as in the delete handler: an empty ProductCode means no store calls,
            // but the lists and opener are still refreshed.
            if (string.IsNullOrEmpty(ProductCode) == false)
            {
                // LstMolecule is not changed during the loop, so each duplicate check below
                // compares against the used list as it stood before the click. Selecting B and D
                // inserts B, then D.
                for (int i = 0; i <= LstAvailableMolecule.Items.Count - 1; i++)
                {
                    if (LstAvailableMolecule.Items[i].Selected)
                    {
                        ProductComposition productComposition = new ProductComposition();

                        productComposition.ProductCode = ProductCode;
                        productComposition.ChimicalCode = LstAvailableMolecule.Items[i].Value;
                        // DateTime.Now is read separately for the three time stamps, so they can
                        // differ by a few ticks within one insert.
                        productComposition.CreatedDate = DateTime.Now;
                        // The identity name is the authenticated user's login; for an anonymous
                        // request it is an empty string, which would be written as the creator.
                        productComposition.CreatedBy = Page.User.Identity.Name;
                        productComposition.ModifiedDate = DateTime.Now;
                        productComposition.ModifiedBy = Page.User.Identity.Name;
                        productComposition.LastUpdate = DateTime.Now;
                        // Skips a molecule already listed as used, so the same code is not
                        // inserted twice for one product.
                        if (LstMolecule.Items.FindByValue(productComposition.ChimicalCode) == null)
                        {
                            // Any existing row for this molecule is deleted before the insert, so
                            // the insert does not meet a leftover row.
                            ProjectManager.ProductCompositionDelete("ChimicalCode", productComposition);
                            // Runs only after the matching delete call for the same product and
                            // molecule pair, inside the duplicate guard.
                            ProjectManager.ProductCompositionInsert("Insert", productComposition);
                        }
                    }
                }
            }
            // Reloading both lists moves the added molecules from the available side to the used
            // side.
            this.FillLstMolecule();
            this.FillLstMoleculeDisponible();
            Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
        }



        /// <summary>
        /// Only closes the window; the opener is not refreshed here because each move already
        /// refreshed it.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Closing from the server side means the close happens only after this callback
            // returns to the browser.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();", new object[0]));
        }
    }
}
namespace ASP
{
    /// <summary>
    /// Subclass bound to ProductComposition.ascx. It builds the menu panel with the cancel button,
    /// the lists panel with the labels, lists and arrow buttons, and an empty detail panel, and it
    /// wires the three Click handlers to the base class.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_productcomposition_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ProductComposition
    {
        /// <summary>
        /// The static flag and resource follow the same one-time read as in the confirmation
        /// control's subclass.
        /// </summary>
        private static bool @__initialized;

        private static object @__stringResource;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_productcomposition_ascx()
        {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProductComposition.ascx";
            if ((global::ASP.modules_projects_controls_productcomposition_ascx.@__initialized == false))
            {
                global::ASP.modules_projects_controls_productcomposition_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_productcomposition_ascx.@__initialized = true;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnCancel()
        {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            // Uses a different skin from the confirmation pop-up's cancel button, although both
            // run the same window.close() script.
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }

        /// <summary>
        /// A 20-pixel-high, 600-pixel-wide, left-aligned menu bar whose only control is the cancel
        /// button.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPanelEditMenu()
        {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(600D, global::System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.ImageButton @__ctrl1 = this.@__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblMolecule()
        {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblMolecule = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblMolecule";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[] { "verdana" };
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11D, global::System.Web.UI.WebControls.UnitType.Pixel));
            // This heading is a fixed literal rather than a resource, so it does not change with
            // the profile culture.
            @__ctrl.Text = "Molécule";
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox @__BuildControlLstMolecule()
        {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.LstMolecule = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstMolecule";
            // With AutoCallBack off, selecting items triggers no server call; the selection is
            // posted only when an arrow button is clicked.
            @__ctrl.AutoCallBack = false;
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(330D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Multiple selection is why both move handlers test every item's Selected flag instead
            // of reading a single SelectedValue.
            @__ctrl.SelectionMode = global::System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(280D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnSelectDroite()
        {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnSelectDroite = @__ctrl;
            // The button with this skin runs the delete handler, moving items from the left list
            // to the right one.
            @__ctrl.SkinID = "ImgBtnSelectDroite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectDroite";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectDroite_Click);
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnSelectGauche()
        {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnSelectGauche = @__ctrl;
            // The button with this skin runs the insert handler, moving items from the right list
            // to the left one.
            @__ctrl.SkinID = "ImgBtnSelectGauche";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectGauche";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectGauche_Click);
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblAvailableMolecule()
        {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblAvailableMolecule = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblAvailableMolecule";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Names = new string[] { "verdana" };
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11D, global::System.Web.UI.WebControls.UnitType.Pixel));
            // Fixed literal text, like the left heading, so it is not localized either.
            @__ctrl.Text = "Molécule disponible";
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox @__BuildControlLstAvailableMolecule()
        {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.LstAvailableMolecule = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstAvailableMolecule";
            @__ctrl.AutoCallBack = false;
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(330D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = global::System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(270D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Holds a three-column table: the used list right-aligned in a 300-pixel cell, the two
        /// arrow buttons centered in a 20-pixel cell, and the available list left-aligned in a
        /// 280-pixel cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnl1()
        {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(375D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(600D, global::System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The inline height of 102 pixels is exceeded by the 360-pixel cells, so the cells
            // decide the table's rendered height.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"position: static; height: 102px\">\r\n            <tr>\r\n                <td style=\"width: 300px;height:360px\" align=\"right\" valign=\"middle\">\r\n                "));
            Anthem.Label @__ctrl1 = this.@__BuildControlLblMolecule();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ListBox @__ctrl2 = this.@__BuildControlLstMolecule();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px;height:360px\" align=\"center\" valign=\"middle\">\r\n                "));
            Anthem.ImageButton @__ctrl3 = this.@__BuildControlImgBtnSelectDroite();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ImageButton @__ctrl4 = this.@__BuildControlImgBtnSelectGauche();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 280px;height:360px\" align=\"left\" valign=\"middle\">\r\n                "));
            Anthem.Label @__ctrl5 = this.@__BuildControlLblAvailableMolecule();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ListBox @__ctrl6 = this.@__BuildControlLstAvailableMolecule();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Auto-scrolling detail panel that is 600 pixels wide and contains only a line break.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlDetail()
        {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(600D, global::System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Adds the menu panel, the lists panel and the detail panel in that order, each followed
        /// by a line break, so they render stacked top to bottom.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_projects_controls_productcomposition_ascx @__ctrl)
        {
            System.Web.UI.WebControls.Panel @__ctrl1 = this.@__BuildControlPanelEditMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.WebControls.Panel @__ctrl2 = this.@__BuildControlPnl1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.WebControls.Panel @__ctrl3 = this.@__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }

        /// <summary>
        /// As with the confirmation control, the tree is built here so that every protected field
        /// is set before Page_Load fills or reads the lists.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_productcomposition_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
