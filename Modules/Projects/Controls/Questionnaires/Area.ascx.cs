using System;
using System.Web.UI;

namespace Modules.Projects.Controls.Questionnaires
{
    /// <summary>
    /// One area (pavé) of a questionnaire being designed: shows the questions of the area, each in
    /// a Questionnaires/Question.ascx that loads its answer control. Written after
    /// QuestionLibrary/Area.ascx and Formulaire/Area.ascx, as Questionnaire.ascx and AreaRank.ascx
    /// use it (AreaData, SetQuestionList, Clear); no copy of it was shipped.
    /// </summary>
    public class Modules_Projects_Controls_Questionnaires_Area : System.Web.UI.UserControl
    {
        protected Anthem.PlaceHolder PH_Area;

        /// <summary>
        /// The area and its questions, kept in ViewState so it survives postbacks.
        /// </summary>
        public Objects.Projects.FormArea AreaData
        {
            get
            {
                if (ViewState["FormArea"] == null) { ViewState["FormArea"] = new Objects.Projects.FormArea(); }
                return (Objects.Projects.FormArea)ViewState["FormArea"];
            }
            set { ViewState["FormArea"] = value; }
        }

        protected void Page_Load(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Reads the answers of every question of the area back into AreaData.
        /// </summary>
        public void GetQuestionList()
        {
            for (int i = 0; i < AreaData.Count; i++)
            {
                Modules_Projects_Controls_Questionnaires_Question question = (Modules_Projects_Controls_Questionnaires_Question)PH_Area.FindControl("Question_" + i.ToString());
                question.GetChoiceList();
            }
        }

        /// <summary>
        /// Builds one question control per question of AreaData, in the area's order.
        /// </summary>
        public void SetQuestionList()
        {
            PH_Area.Controls.Clear();
            for (int i = 0; i < AreaData.Count; i++)
            {
                Modules_Projects_Controls_Questionnaires_Question question = (Modules_Projects_Controls_Questionnaires_Question)LoadControl("~/Modules/Projects/Controls/Questionnaires/Question.ascx");
                question.ID = "Question_" + i.ToString();
                question.QuestionData = AreaData[i];
                question.SetChoiceList();
                PH_Area.Controls.Add(question);
                PH_Area.Controls.Add(new LiteralControl("</BR>"));
            }
            PH_Area.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Empties the area.
        /// </summary>
        public void Clear()
        {
            PH_Area.Controls.Clear();
            AreaData = new Objects.Projects.FormArea();
            PH_Area.UpdateAfterCallBack = true;
        }
    }
}
