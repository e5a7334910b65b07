/*
 * Renders one questionnaire question and hosts its choice editor. SetChoiceList clears the
 * placeholder, shows or hides the selection checkbox, and writes the label and HTML table markup
 * as literal controls. FillControl then loads a child user control whose file name comes from
 * P_ControleChoiceName, hands it QuestionData and calls its SetChoiceList through GenericClass.
 * GetChoiceList later finds that child by the ID "Choice_" plus the question id and calls its
 * GetChoiceList, so both methods rely on that ID scheme. Page_Load wires client scripts that tie
 * the checkbox to the question area, according to QuestionVisibilityCode.
 */
using System;
using System.Web.UI;

namespace Modules.Projects.Controls.Questionnaires
{
    public class Modules_Projects_Controls_Questionnaires_Question : System.Web.UI.UserControl
    {
        protected Anthem.CheckBox ChkSelected;
        protected Anthem.PlaceHolder PH_Question;
        protected System.Web.UI.HtmlControls.HtmlGenericControl div_Question;

        #region Properties

        /// <summary>
        /// An empty FormDataDetail is created and stored in ViewState on the first read, so reading
        /// never returns null.
        /// </summary>
        public Objects.Projects.FormDataDetail QuestionData
        {
            get 
            {
                if (ViewState["FormDataDetail"] != null)
                    return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];

                ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail();
                return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
            }
            set { ViewState["FormDataDetail"] = value; }
        }        


        /// <summary>
        /// Page Load
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            //Obtenir le statut de la question (Selected)
            //Enabled/Disabled question
            string code = "false";
            // code is the literal JavaScript boolean passed to the init scripts. A visibility code
            // of "1" or "2" gives true. Otherwise, when SelectedCode is "1", code is true only if
            // DefaultSelectedCode is not "1"; every other case gives false.
            if (QuestionData.QuestionVisibilityCode =="1" || QuestionData.QuestionVisibilityCode == "2")
                code = "true";
            else
                if (QuestionData.SelectedCode == "1")
                {
                    if (QuestionData.DefaultSelectedCode == "1")
                        code = "false";
                    else
                        code = "true";
                }
                else
                    code = "false";

            //Init load
           if (!IsPostBack)
            {
                // On first load, the init call is registered as a startup script keyed by the
                // question code, so each question registers it once per page. The key for
                // visibility "2" carries an extra "1". Any other visibility code registers no
                // script and no onclick handler.
                if (QuestionData.QuestionVisibilityCode == "1")
                {
                    string Startup = "<Script>InitEnabledQuestion(" + code + ",'" + ChkSelected.ClientID + "','" + div_Question.ClientID + "');</Script>";
                    this.Page.ClientScript.RegisterStartupScript(typeof(System.Web.UI.UserControl), "Startup_" + this.QuestionData.QuestionCode, Startup);

                    string javascript = "EnabledQuestion('" + ChkSelected.ClientID + "','" + div_Question.ClientID + "');";
                    // The onclick attribute makes each click on the checkbox call EnabledQuestion
                    // with the checkbox and question div client IDs.
                    ChkSelected.Attributes.Add("onclick", javascript);
                }
                else
                    if (QuestionData.QuestionVisibilityCode == "2")
                    {
                        string Startup1 = "<Script>InitEnabledQuestion1(" + code + ",'" + ChkSelected.ClientID + "','" + div_Question.ClientID + "');</Script>";
                        this.Page.ClientScript.RegisterStartupScript(typeof(System.Web.UI.UserControl), "Startup_1" + this.QuestionData.QuestionCode, Startup1);

                        string javascript1 = "EnabledQuestion1('" + ChkSelected.ClientID + "','" + div_Question.ClientID + "');";
                        ChkSelected.Attributes.Add("onclick", javascript1);
                    }
            }
            else
                if (QuestionData.QuestionVisibilityCode == "1")
                {
                    // On postbacks no startup script is registered. The same init call is queued
                    // with Anthem.Manager.AddScriptForClientSideEval instead, and the onclick
                    // attribute is added again.
                    string javascript = "InitEnabledQuestion(" + code + ",'" + ChkSelected.ClientID + "','" + div_Question.ClientID + "');";
                    Anthem.Manager.AddScriptForClientSideEval(javascript);

                    string javascript1 = "EnabledQuestion('" + ChkSelected.ClientID + "','" + div_Question.ClientID + "');";
                    ChkSelected.Attributes.Add("onclick", javascript1);
                }
                else
                    if (QuestionData.QuestionVisibilityCode == "2")
                    {
                        // As on the first-load path, the click handler here is EnabledQuestion1.
                        string javascript = "InitEnabledQuestion1(" + code + ",'" + ChkSelected.ClientID + "','" + div_Question.ClientID + "');";
                        Anthem.Manager.AddScriptForClientSideEval(javascript);

                        string javascript1 = "EnabledQuestion1('" + ChkSelected.ClientID + "','" + div_Question.ClientID + "');";
                        ChkSelected.Attributes.Add("onclick", javascript1);
                    }
        }
        #endregion Properties

        /// <summary>
        /// Récupération des valeurs choix
        /// </summary>
        public void GetChoiceList()
        {
            //Pas de controle de choix
            if (QuestionData.P_ControleChoiceName ==  Objects.Projects.Question.ControleChoiceName.Label)
                return;

            //Obtenir le controle de choix.
            System.Web.UI.Control choiceControl = PH_Question.FindControl("Choice_" + QuestionData.P_QuestionId);
            
            //Invoke method.
            GenericClass.InvokeMethod(choiceControl, "GetChoiceList");  
        }

        /// <summary>
        /// Affichage des valeurs choix
        /// </summary>
        public void SetChoiceList()
        {
            //Supprimer le controle et vider la collection.
            PH_Question.Controls.Clear();

            //Affichage du checkbox
            if (QuestionData.SelectedCode == "1")
                ChkSelected.Visible = true;
            else
                ChkSelected.Visible = false;

            //Question Label
            System.Web.UI.WebControls.Label questionlabel = new System.Web.UI.WebControls.Label();

            // The label is built before the branch because both the label-only layout and the
            // table layout add it.
            questionlabel.Text = QuestionData.QuestionLabel;
            questionlabel.CssClass = "Question";
           
            //Pas de table pour la question de type label.
            if (QuestionData.ResponseTypeCode == "8")
            {
                // For ResponseTypeCode "8", the label and a non-breaking space go in directly,
                // followed by the choice control, with no table markup. A blank or whitespace-only
                // label is skipped.
                if (QuestionData.P_ViewQuestionLabel && QuestionData.QuestionLabel.Trim().Length!=0)
                {
                    PH_Question.Controls.Add(questionlabel);
                    PH_Question.Controls.Add(new LiteralControl("&nbsp;"));
                }

                // FillControl itself returns without adding anything when the choice control name
                // is Label.
                FillControl();

                return;
            }


            //Table ouverture : 
            string OuvertureTable = "";
            // Markup is emitted as separate LiteralControls placed between real controls, so the
            // order of the Controls.Add calls is the order of the rendered HTML.
            OuvertureTable += "<table border='0' cellpadding='0' cellspacing='0'>";

            PH_Question.Controls.Add(new LiteralControl(OuvertureTable));
            OuvertureTable = "";

            //Question Label
            if (QuestionData.P_ViewQuestionLabel && QuestionData.QuestionLabel.Trim().Length != 0)
            {
                OuvertureTable += "<td style='height:15px;'  valign='middle'>";

                PH_Question.Controls.Add(new LiteralControl(OuvertureTable));
                PH_Question.Controls.Add(questionlabel);

                OuvertureTable = "";
                OuvertureTable += "</td>";
                 
                //Retour à la ligne ou pas?
                if (!QuestionData.P_ReturnChoiceToLigne)
                {
                    // When choices stay on the same line, a spacer cell follows the label.
                    // Otherwise a <tr> is emitted after the label cell, and it is closed after the
                    // choice cell.
                    OuvertureTable += "<td>";
                    OuvertureTable += "&nbsp;";
                    OuvertureTable += "</td>";
                    PH_Question.Controls.Add(new LiteralControl(OuvertureTable));
                }
                else
                {
                    OuvertureTable += "<tr>";
                    PH_Question.Controls.Add(new LiteralControl(OuvertureTable));
                }
                
                OuvertureTable = "";
            }
            
            //Choice
            OuvertureTable += "<td  style='height:15px' valign='top'>";
            // The choice control sits inside this cell, between this opening literal and the
            // closing </td> below.
            PH_Question.Controls.Add(new LiteralControl(OuvertureTable));

            OuvertureTable = "";

            FillControl();

            OuvertureTable += "</td>";
            // A </tr> follows only when the label was shown and P_ReturnChoiceToLigne is true,
            // exactly the case that emitted the <tr> above.
            PH_Question.Controls.Add(new LiteralControl(OuvertureTable));
            //Question Label
            if (QuestionData.P_ViewQuestionLabel && QuestionData.QuestionLabel.Trim().Length != 0)
            {
                //Retour à la ligne ou pas?
                if (QuestionData.P_ReturnChoiceToLigne)
                    PH_Question.Controls.Add(new LiteralControl("</tr>"));
            }
            PH_Question.Controls.Add(new LiteralControl("</table>"));
        }

        /// <summary>
        /// Loads the choice editor named by P_ControleChoiceName. For example, the name
        /// Choice_TextBox loads ~/Modules/Projects/Controls/Questionnaires/Choice_TextBox.ascx.
        /// </summary>
        private void FillControl()
        {
            //Pas de controle de choix
            if (QuestionData.P_ControleChoiceName == Objects.Projects.Question.ControleChoiceName.Label)
                return;

            //Obtenir Defined code.
            System.Web.UI.Control choiceControl = this.LoadControl("~/Modules/Projects/Controls/Questionnaires/" + QuestionData.P_ControleChoiceName + ".ascx");
            // This ID must match the "Choice_" plus P_QuestionId lookup that GetChoiceList runs
            // through PH_Question.FindControl.
            choiceControl.ID = "Choice_" + QuestionData.P_QuestionId;
            // QuestionData is set before SetChoiceList is invoked because the child builds its
            // list items from it.
            GenericClass.SetProperty(choiceControl, "QuestionData", QuestionData);
            GenericClass.InvokeMethod(choiceControl, "SetChoiceList");
            // With view state disabled, the child does not save its own ViewState, including the
            // QuestionData set just above; the copy in this control's ViewState remains.
            choiceControl.EnableViewState = false;


            // The child is added only after its ID is set, so GetChoiceList can find it inside
            // PH_Question by that ID.
            PH_Question.Controls.Add(choiceControl);
        }
    }
}
