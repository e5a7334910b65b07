/*
 * Renders one area's list of Question records as Question child controls inside an Anthem
 * placeholder. SetQuestionList rebuilds the placeholder from AreaData and names each child by its
 * index. GetQuestionList finds those children by the same names and has each collect its choices,
 * so the children must have been created from the same AreaData first.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;

using Objects.Projects;

namespace Modules.Projects.Controls.QuestionLibrary
{
    public partial class Modules_Projects_Controls_QuestionLibrary_Area : System.Web.UI.UserControl
    {
        protected Anthem.PlaceHolder PH_Area;
        protected void Page_Load(object sender, EventArgs e)
        {

        }

        public List<Question> AreaData
        {
            get
            {
                if (ViewState["AreaData1"] != null)
                {
                    return (List<Question>)ViewState["AreaData1"];
                }
                // With nothing stored yet, an empty list is put in ViewState and that same
                // instance is returned, so items callers add to it are kept in ViewState.
                ViewState["AreaData1"] = new List<Question>();
                return (List<Question>)ViewState["AreaData1"];
            }
            set
            {
                ViewState["AreaData1"] = value;
            }
        }

        public void GetQuestionList()
        {
            for (int i = 0; i < AreaData.Count; i++)
            {
                // The ID must match the "Question_" + index name assigned in SetQuestionList. If
                // no such child exists, FindControl returns null and the next call throws.
                Modules_Projects_Controls_QuestionLibrary_Question question = (Modules_Projects_Controls_QuestionLibrary_Question)PH_Area.FindControl("Question_" + i.ToString());
                question.GetChoiceList();
            }
        }

        public void SetQuestionList()
        {
            // Clearing first keeps repeated calls from adding duplicate children with clashing
            // IDs.
            PH_Area.Controls.Clear();
            for (int i = 0; i < AreaData.Count; i++)
            {
                Modules_Projects_Controls_QuestionLibrary_Question question = (Modules_Projects_Controls_QuestionLibrary_Question)LoadControl("~/Modules/Projects/Controls/QuestionLibrary/Question.ascx");
                question.ID = "Question_" + i.ToString();
                question.QuestionData = AreaData[i];
                question.SetChoiceList();
                PH_Area.Controls.Add(question);
                PH_Area.Controls.Add(new LiteralControl("</BR>"));
                PH_Area.UpdateAfterCallBack = true;
            }
        }
    }
}
