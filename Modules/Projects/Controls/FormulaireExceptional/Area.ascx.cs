/*
 * Shows one form area as a list of question controls inside an Anthem placeholder. The area's data
 * is kept in view state, so it survives postbacks. SetQuestionList rebuilds the placeholder with
 * one Question control per item, giving each the ID "Question_" plus its index. GetQuestionList
 * later finds the questions by those IDs and has each one read back its choices. Each question's
 * ExtendMulticriteriaSearchCommand is raised again from this control, so a page can subscribe
 * once.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;



using Objects.Projects;



namespace Modules.Projects.Controls.FormulaireExceptional
{
    public partial class Modules_Projects_Controls_FormulaireExceptional_Area : System.Web.UI.UserControl {
	
  	    public Objects.Projects.FormArea AreaData
        {
            get
            {
                // When nothing is stored yet, an empty FormArea is created and stored first, so
                // the getter never returns null.
                if (ViewState["FormArea"] != null)
                    return (Objects.Projects.FormArea)ViewState["FormArea"];
                else
                    ViewState["FormArea"] = new Objects.Projects.FormArea();
                return (Objects.Projects.FormArea)ViewState["FormArea"];
            }
            set { ViewState["FormArea"] = value; }
        }
        
        protected void Page_Load(object sender, EventArgs e) {
        }

        public void GetQuestionList()
        {

            // This relies on SetQuestionList having added the same number of questions; with a
            // Count of 3 it looks up Question_0 through Question_2.
            for (int i = 0; i < AreaData.Count; i++)
            {
                Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Question q =
                    ((Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Question)
                    PH_Area.FindControl("Question_" + i.ToString()));
                q.GetChoiceList();
            }
        }

        public void SetQuestionList()
        {
            // Clearing first stops questions from an earlier build from piling up beside the new
            // ones.
            PH_Area.Controls.Clear();

            for (int i = 0; i < AreaData.Count; i++)
            {
                Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Question question =
                    (Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Question)
                    LoadControl("~/Modules/Projects/Controls/FormulaireExceptional/Question.ascx");

                // This ID is the key that GetQuestionList passes to FindControl.
                question.ID = "Question_" + i.ToString();
                question.QuestionData = AreaData[i];
                question.SetChoiceList();

                question.ExtendMulticriteriaSearchCommand += new CommandEventHandler(ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand);
                PH_Area.Controls.Add(question);

                //Add line return
                PH_Area.Controls.Add(new LiteralControl("</BR>"));
                // Tells Anthem to send the rebuilt placeholder back in the callback response.
                PH_Area.UpdateAfterCallBack = true;
            }
            
        }

        public void Clear()
        {
            PH_Area.Controls.Clear();
            PH_Area.UpdateAfterCallBack = true;
        }

        protected void ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand(object sender, CommandEventArgs e)
        {
            // A new CommandEventArgs is built with the same name and argument, and the question
            // itself is passed on as the sender.
            CommandEventArgs ce = new CommandEventArgs(e.CommandName, e.CommandArgument);
            OnExtendMulticriteriaSearchCommand(sender, ce);
        }

        public event CommandEventHandler ExtendMulticriteriaSearchCommand;
        protected virtual void OnExtendMulticriteriaSearchCommand(object sender, CommandEventArgs e)
        {
            // If nothing has subscribed, the command is dropped.
            if (ExtendMulticriteriaSearchCommand != null)
            {
                ExtendMulticriteriaSearchCommand(sender, e);
            }
        }

    }

}
