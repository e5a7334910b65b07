/*
 * Renders one question of a form as a checkbox plus a dynamically loaded choice user control, and
 * decides whether that checkbox can be used. The question object lives in ViewState, while the
 * project header is read from Session["FormDataHeaderExceptional"] on every call, so that session
 * entry must be set before any member runs. SetChoiceList rebuilds the placeholder and loads the
 * child choice control through FillControl. GetChoiceList later reads the child's values and the
 * checkbox state back into the question. Page_Load emits the client script that initialises the
 * question block and reacts to checkbox clicks, and a search command raised by a multicriteria
 * child is passed on through this control's own event.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Anthem;

namespace Modules.Projects.Controls.FormulaireExceptional
{
    public partial class Modules_Projects_Controls_FormulaireExceptional_Question : System.Web.UI.UserControl
    {
        /// <summary>
        /// Raised again by this control whenever the multicriteria child control raises its own
        /// command, so a page can subscribe here instead of on the dynamically created child.
        /// </summary>
        public event System.Web.UI.WebControls.CommandEventHandler ExtendMulticriteriaSearchCommand;
        /// <summary>
        /// The getter never returns null: on first read it stores a new FormDataDetail in ViewState
        /// and returns that stored instance, so later reads get the same object until the setter
        /// replaces it.
        /// </summary>
        public Objects.Projects.FormDataDetail QuestionData
        {
            get
            {
                if (ViewState["FormDataDetail"] != null)
                    return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
                else
                    ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail();


                return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
            }
            set { ViewState["FormDataDetail"] = value; }
        }

        protected void Page_Load(object sender, EventArgs e)
        {
            // Holds a JavaScript literal, "true" or "false", that is written unquoted into the
            // InitEnabledQuestion call.
            string disabled = "false";

            // The branches are tested in order and the first match wins, e.g. a radio button
            // question under ASSIETTE_COUT gives "true" whatever the project status is; only when
            // no earlier rule applies does the selection pair decide, and SelectedCode "1" with
            // DefaultSelectedCode "0" also gives "true".
            if (((Objects.Projects.Question)QuestionData).P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Choice_RadioButton && ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).ProjectProportionningType == Objects.Projects.FormDataHeader.EnumProjectProportionningType.ASSIETTE_COUT)
                //Si il s'agit d'une case coché obligatoire lorsque le type de proportionnement est assiette et cout 
                disabled = "true";
            else if (((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).ProjectStatusCode != Objects.Projects.FormDataHeader.EnumProjectStatus.P)
                //Si le projet n'est pas en cours 
                disabled = "true";
            else if (((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).FormDataHeaderType != Objects.Projects.FormDataHeader.EnumDataHeaderType.B && ((Objects.Projects.Question)QuestionData).P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Choice_RadioButton && ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).ProjectProportionningType == Objects.Projects.FormDataHeader.EnumProjectProportionningType.ENVELOPPE)
                //Si il s'agit d'une case coché bourse qui est coché dans le cas du proportionnement en envelppe
                disabled = "true";
            else
                if (((Objects.Projects.Question)QuestionData).SelectedCode == "1")
                {
                    if (((Objects.Projects.Question)QuestionData).DefaultSelectedCode == "1")
                        disabled = "false";
                    else
                        disabled = "true";
                }
                else
                    disabled = "false";

            // On a first load the script goes out as a startup block whose key includes
            // QuestionCode, so each question on the page registers its own block; on a postback
            // the same call is handed to Anthem's Manager for client-side evaluation instead.
            if (!this.IsPostBack)
            {
                string strScript = "<Script>InitEnabledQuestion(" + disabled + ",'" + ChkSelected.ClientID + "','" + div_Question.ClientID + "','" + ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).FormDataHeaderType.ToString() + "');</Script>";
                this.Page.ClientScript.RegisterStartupScript(typeof(UserControl), "Startup_" + ((Objects.Projects.Question)QuestionData).QuestionCode, strScript);

                string strEvent = "EnabledQuestion('" + ChkSelected.ClientID + "','" + div_Question.ClientID + "','" + ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).FormDataHeaderType.ToString() + "');";
                // The click handler passes the same client IDs and header type as the init call,
                // so both scripts act on the same checkbox and div.
                ChkSelected.Attributes.Add("onclick", strEvent);
            }
            else
            {
                string strScript = "InitEnabledQuestion(" + disabled + ",'" + ChkSelected.ClientID + "','" + div_Question.ClientID + "','" + ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).FormDataHeaderType.ToString() + "');";
                Manager.AddScriptForClientSideEval(strScript);
                string strEvent = "EnabledQuestion('" + ChkSelected.ClientID + "','" + div_Question.ClientID + "','" + ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).FormDataHeaderType.ToString() + "');";
                ChkSelected.Attributes.Add("onclick", strEvent);
            }
        }


        /// <summary>
        /// Evite l'erreur de validation de l'état d'affichage lors de la récupération en post back de la valeur des nouveaux controles
        /// </summary>
        public void GetChoiceList()
        {
            // Nothing to read when no choice control type is set, because FillControl adds no
            // child in that case.
            if (((Objects.Projects.Question)QuestionData).P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Empty)
                return;

            // The ID searched for must match the "Choice_" plus P_QuestionId ID that FillControl
            // gives the child; the child's own GetChoiceList is then called by name.
            Control ctrl = this.PH_Question.FindControl("Choice_" + ((Objects.Projects.Question)QuestionData).P_QuestionId);
            GenericClass.InvokeMethod(ctrl, "GetChoiceList");
            // Stores the checkbox state as "1" or "0"; SetChoiceList turns it back into the
            // Checked value on the next rebuild.
            if (ChkSelected.Checked)
                ((Objects.Projects.Question)QuestionData).DefaultSelectedCode = "1";
            else
                ((Objects.Projects.Question)QuestionData).DefaultSelectedCode = "0";
        }

        public void SetChoiceList()
        {
            // Clearing first lets the method run again on the same instance without doubling the
            // label, table markup or child control.
            PH_Question.Controls.Clear();

            // Checked always follows DefaultSelectedCode; SelectedCode only decides whether the
            // checkbox is shown.
            if (((Objects.Projects.Question)QuestionData).SelectedCode == "1")
            {
                if (((Objects.Projects.Question)QuestionData).DefaultSelectedCode == "1")
                    ChkSelected.Checked = true;
                else
                    ChkSelected.Checked = false;

                ChkSelected.Visible = true;

            }
            else
            {
                if (((Objects.Projects.Question)QuestionData).DefaultSelectedCode == "1")
                    ChkSelected.Checked = true;
                else
                    ChkSelected.Checked = false;

                ChkSelected.Visible = false;
            }

            System.Web.UI.WebControls.Label lblTexteQuestion = new System.Web.UI.WebControls.Label();
            lblTexteQuestion.Text = ((Objects.Projects.Question)QuestionData).QuestionLabel;
            lblTexteQuestion.CssClass = "Question";

            // Questions with response type code "8" get the label and child control placed inline;
            // every other type is wrapped in a one-row table.
            if (((Objects.Projects.Question)QuestionData).ResponseTypeCode == "8")
            {
                //Type affichage
                if (((Objects.Projects.Question)QuestionData).P_ViewQuestionLabel && ((Objects.Projects.Question)QuestionData).QuestionLabel.Trim().Length != 0)
                {
                    PH_Question.Controls.Add(lblTexteQuestion);

                    PH_Question.Controls.Add(new LiteralControl("&nbsp;"));

                }

                FillControl();
            }
            else
            {
                PH_Question.Controls.Add(new LiteralControl("<table border='0' cellpadding='0' cellspacing='0'>"));
                if (((Objects.Projects.Question)QuestionData).P_ViewQuestionLabel && ((Objects.Projects.Question)QuestionData).QuestionLabel.Trim().Length != 0)
                {
                    PH_Question.Controls.Add(new LiteralControl("<td style='height:15px;'  valign='middle'>"));

                    PH_Question.Controls.Add(lblTexteQuestion);

                    PH_Question.Controls.Add(new LiteralControl("</td>"));


                    if (!((Objects.Projects.Question)QuestionData).P_ReturnChoiceToLigne)
                    {
                        PH_Question.Controls.Add(new LiteralControl("<td>"));   
                        PH_Question.Controls.Add(new LiteralControl("&nbsp;"));
                        PH_Question.Controls.Add(new LiteralControl("</td>"));

                    }
                    else
                    {
                        PH_Question.Controls.Add(new LiteralControl("<tr>"));
                    }
                       
                 
                }

                PH_Question.Controls.Add(new LiteralControl("<td  style='height:15px' valign='top'>"));
                FillControl();
                PH_Question.Controls.Add(new LiteralControl("</td>"));
                if (((Objects.Projects.Question)QuestionData).P_ViewQuestionLabel && ((Objects.Projects.Question)QuestionData).QuestionLabel.Trim().Length != 0 && ((Objects.Projects.Question)QuestionData).P_ReturnChoiceToLigne)
                {
                    PH_Question.Controls.Add(new LiteralControl("</tr>"));
                }

                PH_Question.Controls.Add(new LiteralControl("</table>"));
            }


            //Griser la case A pour un proportionnement en assiette et coût 
            if (((Objects.Projects.Question)QuestionData).P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Choice_RadioButton && ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).ProjectProportionningType == Objects.Projects.FormDataHeader.EnumProjectProportionningType.ASSIETTE_COUT)
            {
                ChkSelected.Enabled = false;
                return;
            }

            // Type B headers enable the checkbox for any status other than C, regardless of the
            // control type.
            if ((((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.B && ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).ProjectStatusCode != Objects.Projects.FormDataHeader.EnumProjectStatus.C))
            {
                ChkSelected.Enabled = true;
                return;
            }

            if (((Objects.Projects.Question)QuestionData).P_ControleChoiceName != Objects.Projects.Question.ControleChoiceName.Choice_RadioButton && ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).FormDataHeaderType != Objects.Projects.FormDataHeader.EnumDataHeaderType.A && ((Objects.Projects.FormDataHeader)this.Session["FormDataHeaderExceptional"]).ProjectStatusCode != Objects.Projects.FormDataHeader.EnumProjectStatus.C)
            {
                ChkSelected.Enabled = true;
                return;
            }

            ChkSelected.Enabled = false;
        }

        /// <summary>
        /// CHARGEMENT DE LA LISTE
        /// </summary>
        void FillControl()
        {
            // An Empty control name adds no child, which is why GetChoiceList returns early for
            // the same value.
            if (((Objects.Projects.Question)QuestionData).P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Empty)
                return;

            if (((Objects.Projects.Question)QuestionData).P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Choice_MulticriteriaSearch)
            {
                //Résultat multicritères

                string strPathChoice = "~/Modules/Projects/Controls/FormulaireExceptional/" + ((Objects.Projects.Question)QuestionData).P_ControleChoiceName + ".ascx";
                // The control file name comes from the enum value's name plus ".ascx", so each
                // ControleChoiceName value needs a matching .ascx in this folder.
                Modules_Projects_Controls_FormulaireExceptional_Choice_MulticriteriaSearch choiceControl = (Modules_Projects_Controls_FormulaireExceptional_Choice_MulticriteriaSearch)LoadControl(strPathChoice);

                choiceControl.ID = "Choice_" + ((Objects.Projects.Question)QuestionData).P_QuestionId;
                choiceControl.QuestionData = QuestionData;
                choiceControl.SetChoiceList();
                // View state is turned off for the child, so its values are read back through
                // GetChoiceList rather than restored automatically.
                choiceControl.EnableViewState = false;
                // The child is recreated on every SetChoiceList, and so is this subscription; each
                // rebuild needs it again for search commands to reach
                // ExtendMulticriteriaSearchCommand.
                choiceControl.ExtendMulticriteriaSearchCommand += new CommandEventHandler(ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand);
                PH_Question.Controls.Add(choiceControl);
            }
            else
            {
                //Autres types
                //Binder le type de controle 
                string strPathChoice = "~/Modules/Projects/Controls/FormulaireExceptional/" + ((Objects.Projects.Question)QuestionData).P_ControleChoiceName + ".ascx";

                Control choiceControl = LoadControl(strPathChoice);
                choiceControl.ID = "Choice_" + ((Objects.Projects.Question)QuestionData).P_QuestionId;
                // Other choice controls are handled by name through GenericClass, so each must
                // expose a QuestionData property and a SetChoiceList method; their properties are
                // set before the control is added to PH_Question.
                GenericClass.SetProperty(choiceControl, "QuestionData", this.QuestionData);
                GenericClass.InvokeMethod(choiceControl, "SetChoiceList");

                choiceControl.EnableViewState = false;
                this.PH_Question.Controls.Add(choiceControl);

            }
        }

        protected virtual void OnExtendMulticriteriaSearchCommand(object sender, System.Web.UI.WebControls.CommandEventArgs e)
        {
            // Raising with no subscribers does nothing.
            if (ExtendMulticriteriaSearchCommand != null)
            {
                ExtendMulticriteriaSearchCommand(sender, e);
            }
        }
        protected void ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand(object sender, System.Web.UI.WebControls.CommandEventArgs e)
        {
            // A new CommandEventArgs is built with the same name and argument, and the child
            // control stays the sender, so subscribers can still tell which child raised it.
            CommandEventArgs commandEvent = new CommandEventArgs(e.CommandName, e.CommandArgument);
            OnExtendMulticriteriaSearchCommand(sender, commandEvent);
        }
    }
}
