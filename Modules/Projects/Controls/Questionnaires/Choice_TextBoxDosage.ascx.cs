/*
 * Edits dosage answers in an ExtendTextWithDrpPrecision control, which pairs a text box with a
 * precision drop-down for each choice of the question held in view state. SetChoiceList fills one
 * item per QuestionData entry, copying its stored value and precision. It then refills the
 * precision options from the FREQUENCYTYPE references in the user's culture. GetChoiceList copies
 * each item's text and precision back into the choice at the same position. It loops over the
 * control's items only, so QuestionData must hold at least as many choices as the control has
 * items.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using Objects.Projects;
using Objects.Commun;
using BLL;
using Privetec.Web.Controls.Choices;

namespace Modules.Projects.Controls.Questionnaires
{
    public class Modules_Projects_Controls_Questionnaires_Choice_TextBoxDosage : System.Web.UI.UserControl
    {
        /// <summary>
        /// Supplies the user's Culture for the frequency reference lookup in SetChoiceList.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        protected global::Privetec.Web.Controls.Choices.ExtendTextWithDrpPrecision ExtendTextWithDrpPrecision1;

        /// <summary>
        /// Kept in ViewState across postbacks; the getter creates an empty FormDataDetail on first read,
        /// so callers never get null.
        /// </summary>
        public Objects.Projects.FormDataDetail QuestionData
        {
            get
            {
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
            // The loop is bounded by the item count alone, unlike the drop-down version, which
            // also checks QuestionData.Count.
            for (int i = 0; i < ExtendTextWithDrpPrecision1.ExtendListItem.Count; i++)
            {
                ExtendTextWithDrpPrecision1.GetExtendListItem(i);

                QuestionData[i].ChoiceCode = ExtendTextWithDrpPrecision1.ExtendListItem[i].CheckValue;
                // The typed text becomes DefaultValue, which SetChoiceList puts back into the text
                // box on the next rebuild.
                QuestionData[i].DefaultValue = ExtendTextWithDrpPrecision1.ExtendListItem[i].Text;
                // Every choice is marked with precision flag "1", whatever the control shows.
                QuestionData[i].PrecisionFlagCode = "1";
                QuestionData[i].DefaultPrecisionValue = ExtendTextWithDrpPrecision1.ExtendListItem[i].PrecisionValue;
            }
        }
        //------------------------------------------------------	
        public void SetChoiceList()
        {
            // Clearing first keeps repeated calls from adding duplicate items.
            ExtendTextWithDrpPrecision1.ExtendListItem.Clear();
            ExtendTextWithDrpPrecision1.ExtendEnabled = true;
            ExtendTextWithDrpPrecision1.DrpCssClass = "ExtendTextWithDrpPrecision_PrecisionValue";

            for (int i = 0; i < QuestionData.Count; i++)
            {
                var vExtendListItem = new Privetec.Web.Controls.Choices.ExtendListItem();

                vExtendListItem.CheckText = QuestionData[i].ChoiceLabel;
                vExtendListItem.CheckValue = QuestionData[i].ChoiceCode;
                vExtendListItem.PrecisionValue = QuestionData[i].DefaultPrecisionValue;
                vExtendListItem.Text = QuestionData[i].DefaultValue;
                vExtendListItem.TxtCssClass = "ExtendTextWithDrpPrecision_TextResponse";

                ExtendTextWithDrpPrecision1.ExtendListItem.Add(vExtendListItem);
            }

            List<Reference> VList = new List<Reference>();
            // The empty list created above is replaced by the returned references.
            VList = CommunManager.ReferencesList("AllKey", Profile.Culture, "", "FREQUENCYTYPE");
            // The precision options are cleared and refilled on every call, so they follow the
            // current culture.
            ExtendTextWithDrpPrecision1.ExtendPrecisionListItem.Clear();
            foreach (Reference VRef in VList)
            {
                var vExtenPrecisionListItem = new Privetec.Web.Controls.Choices.ExtendListItem();
                // Each reference's Code becomes the option value and its Label the shown text.
                vExtenPrecisionListItem.CheckValue = VRef.Code;
                vExtenPrecisionListItem.CheckText = VRef.Label;
                ExtendTextWithDrpPrecision1.ExtendPrecisionListItem.Add(vExtenPrecisionListItem);
            }
        }
        //------------------------------------------------------	
    }
}
