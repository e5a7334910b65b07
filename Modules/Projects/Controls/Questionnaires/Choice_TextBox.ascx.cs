/*
 * Edits the choices of a free-text question through ExtendTextBox1. SetChoiceList sets the text
 * box culture from the user profile, sizes it by the question's response data type and adds one
 * list item per choice in QuestionData. GetChoiceList copies each item's text and precision value
 * back into the matching QuestionData entry by index. QuestionData is kept in ViewState, so it
 * survives the postback between the two calls.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using Privetec.Web.Controls.Choices;

namespace Modules.Projects.Controls.Questionnaires
{
    public class Modules_Projects_Controls_Questionnaires_Choice_TextBox : System.Web.UI.UserControl
    {
        protected Privetec.Web.Controls.Choices.ExtendTextBox ExtendTextBox1;

        /// <summary>
        /// This gives typed access to the current request's profile; here only its Culture is read.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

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

        protected void Page_Load(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Récupération des valeurs choix
        /// </summary>
        public void GetChoiceList()
        {
            // The loop is bounded by the item count only, so QuestionData must hold at least as
            // many entries as SetChoiceList added. Index i refers to the same choice in both
            // lists.
            for (int i = 0; i < ExtendTextBox1.ExtendListItem.Count; i++)
            {
                ExtendTextBox1.GetExtendListItem(i);
                ((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultValue = ExtendTextBox1.ExtendListItem[i].Text;
                ((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultPrecisionValue = ExtendTextBox1.ExtendListItem[i].PrecisionValue ;
            }
        }

        /// <summary>
        /// Affichage des valeurs choix
        /// </summary>
        public void SetChoiceList()
        {
            // Cleared so that each call rebuilds the items rather than adding to the previous
            // ones.
            ExtendTextBox1.ExtendListItem.Clear();
            ExtendTextBox1.ExtendWidthPrecisionValue = 120;
            ExtendTextBox1.ExtendEnabled = true;
            ExtendTextBox1.ExtendMaxLength = 100;
            ExtendTextBox1.ExtendPrecisionMaxLength = 50;

            // Only the exact profile culture "FR" selects FR; every other value, including an
            // empty one, falls back to GB.
            if (Profile.Culture == "FR")
                ExtendTextBox1.Culture = ExtendTextBox.EnumCulture.FR;
            else
                ExtendTextBox1.Culture = ExtendTextBox.EnumCulture.GB;

            // Height, width and data type depend on the response type. Any type other than the
            // three listed leaves these settings as they already were on the control.
            switch (QuestionData.P_ResponseDataType)
            {
                case (Objects.Projects.Question.ResponseDataType.Alphanumeric):
                    ExtendTextBox1.ExtendTextHeight = 20;
                    ExtendTextBox1.ExtendTextWidth =100;
                    ExtendTextBox1.ResponseDataType = Privetec.Web.Controls.Choices.ExtendTextBox.EnumResponseDataType.Alphanumeric;
                    break;
                case (Objects.Projects.Question.ResponseDataType.Date):
                    ExtendTextBox1.ExtendTextHeight = 20;
                    ExtendTextBox1.ExtendTextWidth = 150;  
                    ExtendTextBox1.ResponseDataType =Privetec.Web.Controls.Choices.ExtendTextBox.EnumResponseDataType.Date;
                    break;
                case (Objects.Projects.Question.ResponseDataType.Memo):
                    ExtendTextBox1.ExtendTextHeight = 50;
                    ExtendTextBox1.ExtendTextWidth = 250;
                    ExtendTextBox1.ResponseDataType = Privetec.Web.Controls.Choices.ExtendTextBox.EnumResponseDataType.Memo;
                    break;
            }

            for (int i = 0; i < QuestionData.Count; i++)
            {
                Privetec.Web.Controls.Choices.ExtendListItem listitem = new Privetec.Web.Controls.Choices.ExtendListItem();

                listitem.CheckText = ((Objects.Projects.QuestionChoice)QuestionData[i]).ChoiceLabel;
                listitem.CheckValue = ((Objects.Projects.QuestionChoice)QuestionData[i]).ChoiceCode;
                // Unlike the multi-criteria control, the stored DefaultValue is used as the answer
                // text itself rather than as a "1"/"0" checked flag. GetChoiceList writes the
                // edited text back into DefaultValue.
                listitem.Text = ((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultValue;
                listitem.PrecisionValue = ((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultPrecisionValue;
                listitem.PrecisionLabel = ((Objects.Projects.QuestionChoice)QuestionData[i]).PrecisionLabel;

                listitem.PrecisionValueCssClass = "ExtendTextBox_PrecisionValue";
                listitem.PrecisionLabelCssClass = "ExtendTextBox_PrecisionLabel";
                listitem.TxtCssClass = "ExtendTextBox_TextResponse";
                // The precision field is visible only when PrecisionFlagCode is exactly "1".
                if (((Objects.Projects.QuestionChoice)QuestionData[i]).PrecisionFlagCode == "1")
                    listitem.PrecisionVisible = true;
                else
                    listitem.PrecisionVisible = false;

                ExtendTextBox1.ExtendListItem.Add(listitem);
            }

        }

    }
}
