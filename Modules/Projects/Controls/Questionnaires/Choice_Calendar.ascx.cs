/*
 * Shows each choice of a form question as a date entry of an ExtendCalendar control and reads the
 * entered dates back. SetChoiceList adds one calendar item per QuestionData entry, in order.
 * GetChoiceList later copies item i into entry i, so both methods must work on the same list.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using Objects.Projects;
using Privetec.Web.Controls.Choices;

namespace Modules.Projects.Controls.Questionnaires
{
    public class Modules_Projects_Controls_Questionnaires_Choice_Calendar : System.Web.UI.UserControl
    {
        protected global::Privetec.Web.Controls.Choices.ExtendCalendar ExtendCalendar1;

        public Objects.Projects.FormDataDetail QuestionData
        {
            get
            {
                // Stored in ViewState so the question survives postbacks; an empty FormDataDetail
                // is created on first read, so the getter never returns null.
                if (ViewState["FormDataDetail"] == null) { ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail(); }
                return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
            }
            set { ViewState["FormDataDetail"] = value; }
        }
        //------------------------------------------------------	
        protected void Page_Load(object sender, EventArgs e)
        {

        }
        //------------------------------------------------------	
        public void GetChoiceList()
        {
            // The loop is bounded by the calendar's item count, so QuestionData must hold at least
            // as many entries as there are items; SetChoiceList ensures this by adding one item
            // per entry.
            for (int i = 0; i < ExtendCalendar1.ExtendListItem.Count; i++)
            {
                ExtendCalendar1.GetExtendListItem(i);

                // The date text is stored as typed, without parsing, as both the default value and
                // the answer value; checking it is left to the calendar, which has MsgInvalidDate.
                QuestionData[i].DefaultValue = ExtendCalendar1.ExtendListItem[i].Text;
                QuestionData[i].ChoiceValue = QuestionData[i].DefaultValue;
                QuestionData[i].DefaultPrecisionValue = ExtendCalendar1.ExtendListItem[i].PrecisionValue;
                QuestionData[i].PrecisionValue = ExtendCalendar1.ExtendListItem[i].PrecisionValue;
            }

        }
        //------------------------------------------------------	
        public void SetChoiceList()
        {
            // Cleared first so that repeated calls do not append duplicate items.
            ExtendCalendar1.ExtendListItem.Clear();
            ExtendCalendar1.MsgInvalidDate = Resources.Messages.MsgInvalidDate;
            ExtendCalendar1.ExtendPrecisionMaxLength = 50;

            for (int i = 0; i < QuestionData.Count; i++)
            {
                var vExtendListItem = new Privetec.Web.Controls.Choices.ExtendListItem();

                vExtendListItem.CheckText = QuestionData[i].ChoiceLabel;
                vExtendListItem.CheckValue = QuestionData[i].ChoiceCode;
                // The stored DefaultValue pre-fills the date text; unlike the check box controls,
                // no Checked state is set.
                vExtendListItem.Text = QuestionData[i].DefaultValue;
                vExtendListItem.PrecisionValue = QuestionData[i].DefaultPrecisionValue;
                vExtendListItem.PrecisionLabel = QuestionData[i].PrecisionLabel;
                vExtendListItem.PrecisionValueCssClass = "ExtendCalendar_PrecisionValue";
                vExtendListItem.PrecisionLabelCssClass = "ExtendCalendar_PrecisionLabel";
                vExtendListItem.TxtCssClass = "ExtendCalendar_TextResponse";

                // Only PrecisionFlagCode "1" shows the precision box; any other value, including
                // null, hides it.
                if (QuestionData[i].PrecisionFlagCode == "1")
                { vExtendListItem.PrecisionVisible = true; }
                else
                { vExtendListItem.PrecisionVisible = false; }

                ExtendCalendar1.ExtendListItem.Add(vExtendListItem);
            }
        }
    }
}
