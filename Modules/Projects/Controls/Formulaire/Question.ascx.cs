/*
 * Renders one form question as a user control: a selection checkbox, an optional label, and a
 * choice control loaded at run time from the .ascx named by QuestionData.P_ControleChoiceName. The
 * question's data lives in view state, and the project header is read from
 * Session["FormDataHeader"] to decide whether the checkbox is enabled on the server and in client
 * script. SetChoiceList builds the control tree. GetChoiceList, GetChoiceList2 and BubbleEvents
 * then find the choice control again through the shared ID "Choice_" + P_QuestionId. Commands
 * raised by multicriteria and checkbox choice controls are re-raised through this control's own
 * two events.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Anthem;

namespace Modules.Projects.Controls.Formulaire
{
    public class Modules_Projects_Controls_Formulaire_Question : UserControl
    {
        /// <summary>
        /// Selection checkbox. SetChoiceList sets it from DefaultSelectedCode, and GetChoiceList
        /// writes its Checked state back there as "1" or "0".
        /// </summary>
        protected Anthem.CheckBox ChkSelected;
        /// <summary>
        /// Container for the label, the layout literals and the dynamically loaded choice control;
        /// every FindControl lookup searches only here.
        /// </summary>
        protected Anthem.PlaceHolder PH_Question;
        /// <summary>
        /// Only its ClientID is used, passed to the client-side InitEnabledQuestion and
        /// EnabledQuestion functions.
        /// </summary>
        protected System.Web.UI.HtmlControls.HtmlGenericControl div_Question;

        /// <summary>
        /// Typed accessor that casts the current context profile; it adds no state of its own.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return ((ProfileCommon)this.Context.Profile); }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return ((ASP.global_asax)this.Context.ApplicationInstance); }
        }

        //--- delegates
        public event CommandEventHandler ExtendMulticriteriaSearchCommand;
        /// <summary>
        /// Both events are re-raised from the child choice control with the child as sender and a
        /// fresh CommandEventArgs holding the same name and argument.
        /// </summary>
        public event CommandEventHandler ExtendCheckBoxListCommand;

        //--- properties
        public Objects.Projects.FormDataDetail QuestionData
        {
            // Never returns null: on first access, or whenever the view state has no entry, an
            // empty FormDataDetail is stored and returned, so later reads in the same request get
            // that same instance.
            get
            {
                if (ViewState["FormDataDetail"] != null)
                {
                    return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
                }
                else
                {
                    ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail();
                    return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
                }
            }

            set
            {
                // Stored in view state, so the object must be serializable for it to survive a
                // postback.
                ViewState["FormDataDetail"] = value;
            }
        }

        protected void Page_Load(Object sender, EventArgs e)
        {
            #region "Chargement des informations"

            // The value is spliced unquoted into JavaScript, so it must stay exactly "true" or
            // "false". The chain disables a question only when the project is published, the
            // header type is ManageObjDerived and the visibility code is not "1". In that case a
            // selectable question is enabled only when it is not already selected by default.
            // Example: visibility "0", published, ManageObjDerived, SelectedCode "1",
            // DefaultSelectedCode "1" gives "false".
            string strEnabled = "false";
            if (this.QuestionData.QuestionVisibilityCode == "1")
            {//la question est non affichable modif mode public ou modif mode object dérivé formulaire
                strEnabled = "true";
            }
            else if (((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).ProjectStatusCode != Objects.Projects.FormDataHeader.EnumProjectStatus.ProjetPublie)
            {//on est en creation
                strEnabled = "true";
            }
            else if (((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).FormDataHeaderType != Objects.Projects.FormDataHeader.EnumDataHeaderType.ManageObjDerived)
            {// on est en modif mode public et changement de disci ou de statut
                strEnabled = "true";
            }
            else if (this.QuestionData.SelectedCode == "1")
            {//la question est selectionnable
                if (this.QuestionData.DefaultSelectedCode == "1")
                {
                    strEnabled = "false";
                }
                else
                {
                    strEnabled = "true";
                }
            }
            else
            {
                strEnabled = "false";
            }

            // On the first request the init call is registered as a startup script wrapped in
            // script tags. On a postback it is handed to Anthem to evaluate in the browser after
            // the callback. The key includes QuestionCode so that each question registers its own
            // script, because a second registration with the same type and key is ignored.
            if (IsPostBack == false)
            {
                String strRegisterScript = "<Script>InitEnabledQuestion(" + strEnabled + ",'" + ChkSelected.ClientID + "','" + div_Question.ClientID + "','" + (((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).FormDataHeaderType).ToString() + "');</Script>";
                Page.ClientScript.RegisterStartupScript(typeof(UserControl), "Startup_" + this.QuestionData.QuestionCode, strRegisterScript);

                String strScript = "EnabledQuestion('" + ChkSelected.ClientID + "','" + div_Question.ClientID + "','" + (((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).FormDataHeaderType).ToString() + "');";
                // The onclick handler is attached in both branches so the client toggles the
                // question with the same IDs and header type used at initialisation.
                ChkSelected.Attributes.Add("onclick", strScript);
            }
            else
            {
                String strRegisterScript = "InitEnabledQuestion(" + strEnabled + ",'" + ChkSelected.ClientID + "','" + div_Question.ClientID + "','" + (((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).FormDataHeaderType).ToString() + "');";
                Anthem.Manager.AddScriptForClientSideEval(strRegisterScript);

                String strScript = "EnabledQuestion('" + ChkSelected.ClientID + "','" + div_Question.ClientID + "','" + (((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).FormDataHeaderType).ToString() + "');";
                ChkSelected.Attributes.Add("onclick", strScript);
            }
            #endregion
        }

        public void GetChoiceList()
        {

            // exception pour le texte libre
            if (this.QuestionData.P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Empty)
            {
                return;
            }
            // Calls GetChoiceList on the child by name through reflection. The child is found only
            // if SetChoiceList has already added it to PH_Question in this request.
            GenericClass.InvokeMethod(this.PH_Question.FindControl("Choice_" + this.QuestionData.P_QuestionId), "GetChoiceList");

            if (ChkSelected.Checked == true)
            {
                this.QuestionData.DefaultSelectedCode = "1";
            }
            else
            {
                this.QuestionData.DefaultSelectedCode = "0";
            }
        }

        public Anthem.PlaceHolder GetPlaceHolder()
        {
            return (this.PH_Question);
        }

        public void GetChoiceList2(string questionCode)
        {

            // Lets a caller send the same code to every question control; only the one whose
            // QuestionCode matches tells its child to run SetChoiceValue.
            if (this.QuestionData.QuestionCode != questionCode)
            {
                return;
            }

            // exception pour le texte libre
            if (this.QuestionData.P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Empty)
            {
                return;
            }

            GenericClass.InvokeMethod(this.PH_Question.FindControl("Choice_" + this.QuestionData.P_QuestionId), "SetChoiceValue");
        }

        /// <summary>
        /// Returns the choice control so a caller can reach it, or null for free text. FindControl
        /// also yields null if the child has not been added yet.
        /// </summary>
        public System.Web.UI.Control BubbleEvents()
        {
            // exception pour le texte libre
            if (this.QuestionData.P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Empty)
            {
                return null;
            }

            return this.PH_Question.FindControl("Choice_" + this.QuestionData.P_QuestionId);
        }

        public void SetChoiceList()
        {
            // Clears earlier content first, so repeated calls do not add a second child with the
            // same "Choice_" ID.
            this.PH_Question.Controls.Clear();

            // Checked always follows DefaultSelectedCode. Only visibility depends on SelectedCode,
            // so a non-selectable question keeps a hidden but possibly checked box that
            // GetChoiceList still reads.
            if (this.QuestionData.SelectedCode == "1")
            {
                if (this.QuestionData.DefaultSelectedCode == "1")
                {
                    ChkSelected.Checked = true;
                }
                else
                {
                    ChkSelected.Checked = false;
                }

                this.ChkSelected.Visible = true;
            }
            else
            {
                if (this.QuestionData.DefaultSelectedCode == "1")
                {
                    ChkSelected.Checked = true;
                }
                else
                {
                    ChkSelected.Checked = false;
                }
                this.ChkSelected.Visible = false;
            }

            System.Web.UI.WebControls.Label lblQuestionLabel;
            lblQuestionLabel = new System.Web.UI.WebControls.Label();
            lblQuestionLabel.Text = this.QuestionData.QuestionLabel;
            lblQuestionLabel.CssClass = "Question";

            // Free text is laid out inline: the label, a non-breaking space, then FillControl,
            // which adds nothing when the choice name is Empty.
            if (this.QuestionData.ResponseTypeCode == "8")// texte libre
            {
                // The && short-circuits, so QuestionLabel is trimmed only when the label is to be
                // shown, and it must be non-null in that case.
                if (this.QuestionData.P_ViewQuestionLabel == true && (this.QuestionData.QuestionLabel.Trim().Length != 0))
                {
                    this.PH_Question.Controls.Add(lblQuestionLabel);
                    this.PH_Question.Controls.Add(new LiteralControl("&nbsp;"));
                }
                FillControl();
            }
            else
            {
                this.PH_Question.Controls.Add(new LiteralControl("<table border='0' cellpadding='0' cellspacing='0'>"));
                if (this.QuestionData.P_ViewQuestionLabel == true && (this.QuestionData.QuestionLabel.Trim().Length != 0))
                {
                    this.PH_Question.Controls.Add(new LiteralControl("<td style='height:15px;'  valign='middle'>"));
                    this.PH_Question.Controls.Add(lblQuestionLabel);
                    this.PH_Question.Controls.Add(new LiteralControl("</td>"));
                    // With P_ReturnChoiceToLigne false, the label cell, a spacer cell and the
                    // choice cell follow each other. With it true, a <tr> is opened after the
                    // label cell and the choice cell goes inside it.
                    if (this.QuestionData.P_ReturnChoiceToLigne == false)
                    {
                        this.PH_Question.Controls.Add(new LiteralControl("<td>"));
                        this.PH_Question.Controls.Add(new LiteralControl("&nbsp;"));
                        this.PH_Question.Controls.Add(new LiteralControl("</td>"));
                    }
                    else
                    {
                        this.PH_Question.Controls.Add(new LiteralControl("<tr>"));
                    }

                }
                this.PH_Question.Controls.Add(new LiteralControl("<td  style='height:15px' valign='top'>"));
                FillControl();
                this.PH_Question.Controls.Add(new LiteralControl("</td>"));

                // Repeats the conditions of the earlier label and line-break checks, so the
                // closing </tr> is emitted only when the opening one was.
                if (this.QuestionData.P_ViewQuestionLabel == true && (this.QuestionData.QuestionLabel.Trim().Length != 0) && this.QuestionData.P_ReturnChoiceToLigne == true)
                {
                    this.PH_Question.Controls.Add(new LiteralControl("</tr>"));
                }
                this.PH_Question.Controls.Add(new LiteralControl("</table>"));
            }

            // Server-side enabling: a radio question in a horizontally proportioned project is
            // always disabled, because every choice has to be entered. Otherwise the box is
            // enabled only for a published project whose header type is ManageObjDerived.
            if (this.QuestionData.P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Choice_RadioButton
                && ((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).ProjectProportionningType == Objects.Projects.FormDataHeader.EnumProjectProportionningType.Horizontal)
            {//cas d'un radio avec une disposition sous forme horizontal on ne peut pas se proportionner on est contrains de tout saisir
                this.ChkSelected.Enabled = false;
            }
            else if (((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.ManageObjDerived
                && ((Objects.Projects.FormDataHeader)(Session["FormDataHeader"])).ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.ProjetPublie)
            {
                this.ChkSelected.Enabled = true;
            }
            else
            {
                this.ChkSelected.Enabled = false;
            }


        }

        /// <summary>
        /// The .ascx path is built from the choice name, so the name must match a control file in
        /// this folder. The ID must be set to "Choice_" + P_QuestionId because every later lookup
        /// uses that exact ID. QuestionData is assigned before SetChoiceList, so the child builds
        /// its list from this question's data. View state is off on the child, so its content comes
        /// from QuestionData each time it is rebuilt.
        /// </summary>
        private void FillControl()
        {
            // exception pour le texte libre
            if (this.QuestionData.P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Empty)
            {
                return;
            }
            if (this.QuestionData.P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Choice_MulticriteriaSearch)
            {
                Modules_Projects_Controls_Formulaire_Choice_MulticriteriaSearch ctrlMulticritere = (Modules_Projects_Controls_Formulaire_Choice_MulticriteriaSearch)LoadControl("~/Modules/Projects/Controls/Formulaire/" + this.QuestionData.P_ControleChoiceName + ".ascx");
                ctrlMulticritere.ID = "Choice_" + this.QuestionData.P_QuestionId;
                ctrlMulticritere.QuestionData = this.QuestionData;
                ctrlMulticritere.SetChoiceList();
                ctrlMulticritere.EnableViewState = false;
                // The multicriteria control is cast to its concrete type, so its event can be
                // subscribed directly.
                ctrlMulticritere.ExtendMulticriteriaSearchCommand += new CommandEventHandler(ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand);
                this.PH_Question.Controls.Add(ctrlMulticritere);
            }
            else if (this.QuestionData.P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Choice_CheckBox)
            {
                System.Web.UI.Control ctrlCheckbox; 
                ctrlCheckbox = LoadControl("~/Modules/Projects/Controls/Formulaire/" + this.QuestionData.P_ControleChoiceName + ".ascx");
                ctrlCheckbox.ID = "Choice_" + this.QuestionData.P_QuestionId;
                GenericClass.SetProperty(ctrlCheckbox, "QuestionData", this.QuestionData);
                GenericClass.InvokeMethod(ctrlCheckbox, "SetChoiceList");
                ctrlCheckbox.EnableViewState = false;
                // utilisation de la reflection pour raccrocher l'event ExtendCheckBoxListCommand
                Type ctrlCheckboxList = ctrlCheckbox.GetType();
                System.Reflection.EventInfo eventInfo = ctrlCheckboxList.GetEvent("ExtendCheckBoxListCommand");
                CommandEventHandler delExtendCheckBox = new CommandEventHandler(ExtendCheckBox_ExtendCheckBoxCommand);
                System.Reflection.MethodInfo addHandler = eventInfo.GetAddMethod();
                Object[] addHandlerArgs = { delExtendCheckBox };
                addHandler.Invoke(ctrlCheckbox, addHandlerArgs);
                this.PH_Question.Controls.Add(ctrlCheckbox);
            }
            else
            {
                System.Web.UI.Control ctrl;
                ctrl = LoadControl("~/Modules/Projects/Controls/Formulaire/" + this.QuestionData.P_ControleChoiceName + ".ascx");
                ctrl.ID = "Choice_" + this.QuestionData.P_QuestionId;
                GenericClass.SetProperty(ctrl, "QuestionData", this.QuestionData);
                GenericClass.InvokeMethod(ctrl, "SetChoiceList");
                ctrl.EnableViewState = false;
                this.PH_Question.Controls.Add(ctrl);
            }
        }

        protected void ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand(Object sender, CommandEventArgs e)
        {
            // Forwards the child as sender with a new argument object carrying the same command
            // name and argument.
            CommandEventArgs eventArgs = new CommandEventArgs(e.CommandName, e.CommandArgument);
            OnExtendMulticriteriaSearchCommand(sender, eventArgs);
        }

        protected virtual void OnExtendMulticriteriaSearchCommand(Object sender, CommandEventArgs e)
        {
            // The null check makes the re-raise a no-op when nothing has subscribed.
            if (ExtendMulticriteriaSearchCommand != null)
            {
                ExtendMulticriteriaSearchCommand(sender, e);
            }
        }

        protected void ExtendCheckBox_ExtendCheckBoxCommand(Object sender, CommandEventArgs e)
        {
            // Same forwarding as the multicriteria handler, for commands from the checkbox choice
            // control.
            CommandEventArgs eventArgs = new CommandEventArgs(e.CommandName, e.CommandArgument);
            OnExtendCheckBoxListCommand(sender, eventArgs);
        }

        protected virtual void OnExtendCheckBoxListCommand(Object sender, CommandEventArgs e)
        {
            // With no subscriber the command is dropped silently.
            if (ExtendCheckBoxListCommand != null)
            {
                ExtendCheckBoxListCommand(sender, e);
            }
        }
    }
}
