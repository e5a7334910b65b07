/*
 * Renders one question of a question library: an optional selection checkbox, the question label
 * and a child choice editor loaded at run time by name. SetChoiceList clears the placeholder and
 * rebuilds its contents. FillControl loads the editor, hands it QuestionData and calls its
 * SetChoiceList. GetChoiceList finds that editor again by ID, has it write its edits back, and
 * records the checkbox state. Page_Load wires client-side script that enables or disables the
 * div_Question area according to the checkbox.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

using Objects.Projects;
using Anthem;



namespace Modules.Projects.Controls.QuestionLibrary
{
    public partial class Modules_Projects_Controls_QuestionLibrary_Question : System.Web.UI.UserControl
    {
        #region Properties

        /// <summary>
        /// Lazily created and kept in ViewState as in the choice editors; this is the object handed
        /// to the child editor in FillControl.
        /// </summary>
        public Question QuestionData
        {
            get
            {
                if (ViewState["QuestionData"] != null)
                    return (Question)ViewState["QuestionData"];
                else
                {
                    ViewState["QuestionData"] = new Question();
                    return (Question)ViewState["QuestionData"];
                }
            }
            set
            {
                ViewState["QuestionData"] = value;
            }
        }

        #endregion

        #region Methods



        protected void Page_Load(object sender, EventArgs e)
        {

            // On the first request the script is registered as a startup script; on postbacks it
            // is sent through Anthem's Manager for client-side evaluation instead. Both paths pass
            // the checkbox client ID and the div_Question element ID.
            if (!IsPostBack)
            {
                string script = "<Script>EnabledQuestion('" + ChkSelected.ClientID + "','div_Question');</Script>";
                // When the question is selectable, the checkbox's onclick toggles the area.
                // Otherwise the area is initialised as disabled and no handler is attached.
                if (QuestionData.SelectedCode == "1")
                {

                    this.Page.ClientScript.RegisterStartupScript(typeof(UserControl), "Startup", script);
                    string strState = "EnabledQuestion('" + ChkSelected.ClientID + "','div_Question');";
                    ChkSelected.Attributes.Add("onclick", strState);

                }
                else
                {
                    script = "<Script>InitEnabledQuestion(false,'" + ChkSelected.ClientID + "','div_Question');</Script>";
                    this.Page.ClientScript.RegisterStartupScript(typeof(UserControl), "Startup1", script);
                }
            }
            else
            {
                if (QuestionData.SelectedCode == "1")
                {
                    string script = "InitEnabledQuestion(true,'" + ChkSelected.ClientID + "','div_Question');";
                    Anthem.Manager.AddScriptForClientSideEval(script);
                    string strState = "EnabledQuestion('" + ChkSelected.ClientID + "','div_Question');";
                    ChkSelected.Attributes.Add("onclick", strState);
                }
                else
                {
                    Anthem.Manager.AddScriptForClientSideEval(" var div = document.getElementById('div_Question');if(div)EnabledElement(false,div);");
                }
            }
        }
        public void GetChoiceList()
        {
            // Date/hour questions load no child editor, so there is nothing to read back and
            // DefaultSelectedCode is left as it was.
            if (QuestionData.P_ControleChoiceName == Question.ControleChoiceName.Choice_hourDate)
                return;

            // The ID matches the one given in FillControl. Because the editor is added
            // dynamically, the lookup only finds it if SetChoiceList has run earlier in the same
            // request.
            Control Ctrl = PH_Question.FindControl("Choice_" + QuestionData.P_QuestionId);
            GenericClass.InvokeMethod(Ctrl, "GetChoiceList");

            if (ChkSelected.Checked)
                QuestionData.DefaultSelectedCode = "1";
            else
                QuestionData.DefaultSelectedCode = "0";
        }
        public void SetChoiceList()
        {

            // Cleared first so each call replaces the previous label and editor rather than adding
            // to them.
            PH_Question.Controls.Clear();
            // The checked state comes from DefaultSelectedCode in both branches; SelectedCode only
            // decides whether the checkbox is shown.
            if (QuestionData.SelectedCode == "1")
            {
                if (QuestionData.DefaultSelectedCode == "1")
                    ChkSelected.Checked = true;
                else
                    ChkSelected.Checked = false;

                ChkSelected.Visible = true;
            }
            else
            {
                if (QuestionData.DefaultSelectedCode == "1")
                    ChkSelected.Checked = true;
                else
                    ChkSelected.Checked = false;

                ChkSelected.Visible = false;
            }

            System.Web.UI.WebControls.Label Lbl = new System.Web.UI.WebControls.Label();
            Lbl.Text = QuestionData.QuestionLabel;
            Lbl.CssClass = "Question";

            // In line layout, the label, a non-breaking space and the editor are added inline with
            // no table around them.
            if (QuestionData.ResponseTypeCode == "8")//Si la question est de paradigme ligne 
            {
                if (QuestionData.P_ViewQuestionLabel)
                {
                    if (QuestionData.QuestionLabel.Trim().Length != 0)
                    {
                        PH_Question.Controls.Add(Lbl);
                        PH_Question.Controls.Add(new LiteralControl("&nbsp;"));
                    }
                }
                FillControl();

            }
            else
            {

                // In table layout, the label cell is followed either by an empty spacer cell on
                // the same row or, when P_ReturnChoiceToLigne is set, by an opening tr so the
                // editor's cell starts a new row; that row is closed after the editor cell. In
                // both layouts the label is shown only when P_ViewQuestionLabel is set and the
                // label is not blank after trimming.
                PH_Question.Controls.Add(new LiteralControl("<table border='0' cellpadding='0' cellspacing='0'>"));
                if (QuestionData.P_ViewQuestionLabel)
                {
                    if (QuestionData.QuestionLabel.Trim().Length != 0)
                    {
                        PH_Question.Controls.Add(new LiteralControl("<td style='height:15px;'  valign='middle'>"));
                        PH_Question.Controls.Add(Lbl);
                        PH_Question.Controls.Add(new LiteralControl("</td>"));
                        if (!QuestionData.P_ReturnChoiceToLigne)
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
                }
                PH_Question.Controls.Add(new LiteralControl("<td  style='height:15px' valign='top'>"));
                FillControl();
                PH_Question.Controls.Add(new LiteralControl("</td>"));

                if (QuestionData.P_ViewQuestionLabel)
                {
                    if (QuestionData.QuestionLabel.Trim().Length != 0)
                    {
                        if (QuestionData.P_ReturnChoiceToLigne)
                        {
                            PH_Question.Controls.Add(new LiteralControl("</tr>"));
                        }
                    }
                }

                PH_Question.Controls.Add(new LiteralControl("</table>"));
            }
        }
        #endregion

        private void FillControl()
        {
            if (QuestionData.P_ControleChoiceName == Question.ControleChoiceName.Choice_hourDate)
                return;
            // The enum value's name becomes the control name, so Choice_DropDown loads
            // ~/Modules/Projects/Controls/QuestionLibrary/Choice_DropDown.ascx. The name must
            // match a control in that folder.
            Control Ctrl = LoadControl("~/Modules/Projects/Controls/QuestionLibrary/" + QuestionData.P_ControleChoiceName + ".ascx");
            Ctrl.ID = "Choice_" + QuestionData.P_QuestionId;
            GenericClass.SetProperty(Ctrl, "QuestionData", QuestionData);
            GenericClass.InvokeMethod(Ctrl, "SetChoiceList");
            // The editor keeps no view state of its own; it gets QuestionData from this control
            // each time it is built.
            Ctrl.EnableViewState = false;
            PH_Question.Controls.Add(Ctrl);

        }
    }
}
