/*
 * A user control for dosage-style answers: each choice is a text box paired with a dropdown whose
 * options come from the "FREQUENCYTYPE" reference list in the user's culture. QuestionData is kept
 * in ViewState. SetChoiceList builds the text items and dropdown options from it and then decides
 * whether the control is enabled from the Session header. GetChoiceList copies the typed text and
 * the selected dropdown code back into QuestionData by index.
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
    public class Modules_Projects_Controls_FormulaireExceptional_Choice_TextBoxDosage : System.Web.UI.UserControl
    {
        /// <summary>Form in use: the same control answers the scheduled call's form (Formulaire/).</summary>
        protected string HeaderSessionKey { get { return AppRelativeVirtualPath.Contains("/FormulaireExceptional/") ? "FormDataHeaderExceptional" : "FormDataHeader"; } }
        protected Privetec.Web.Controls.Choices.ExtendTextWithDrpPrecision ExtendTextWithDrpPrecision1;

        public FormDataDetail QuestionData
        {
            // The getter creates and stores an empty FormDataDetail on first read, so callers
            // never get null.
            get { if (ViewState["FormDataDetail"] != null){return (FormDataDetail)ViewState["FormDataDetail"];}else{ViewState["FormDataDetail"] = new FormDataDetail();return (FormDataDetail)ViewState["FormDataDetail"]; }   }
            set { ViewState["FormDataDetail"] = value; }
        }

        protected void Page_Load(object sender, EventArgs e)
        {
           
        }

        public void GetChoiceList()
        {
            // The loop is bounded by the control's item count, so QuestionData needs an entry at
            // each of those indices.
            for (int i = 0; i < ExtendTextWithDrpPrecision1.ExtendListItem.Count; i++)
            {
                ExtendTextWithDrpPrecision1.GetExtendListItem(i);
                QuestionData[i].ChoiceCode = ExtendTextWithDrpPrecision1.ExtendListItem[i].CheckValue;
                // The typed text goes into DefaultValue as well, because SetChoiceList fills each
                // text box from DefaultValue; this is what redisplays the answer.
                QuestionData[i].DefaultValue = ExtendTextWithDrpPrecision1.ExtendListItem[i].Text; ;
                QuestionData[i].ChoiceValue = ExtendTextWithDrpPrecision1.ExtendListItem[i].Text;
                // PrecisionFlagCode is set to "1" for every item, whatever was selected.
                QuestionData[i].PrecisionFlagCode = "1";
                QuestionData[i].DefaultPrecisionValue = ExtendTextWithDrpPrecision1.ExtendListItem[i].PrecisionValue;
                QuestionData[i].PrecisionValue = ExtendTextWithDrpPrecision1.ExtendListItem[i].PrecisionValue;
            }

        }
        public void SetChoiceList()
        {
            // The items are cleared first so that repeated calls do not append duplicates.
            ExtendTextWithDrpPrecision1.ExtendListItem.Clear();
            // ExtendEnabled is set here, apart from the Enabled value chosen at the end.
            ExtendTextWithDrpPrecision1.ExtendEnabled = true;
            ExtendTextWithDrpPrecision1.DrpCssClass = "ExtendTextWithDrpPrecision_PrecisionValue";
            Privetec.Web.Controls.Choices.ExtendListItem ExtendListItem;
            for (int i = 0; i < QuestionData.Count; i++)
            {
                ExtendListItem = new Privetec.Web.Controls.Choices.ExtendListItem();
                ExtendListItem.CheckText = QuestionData[i].ChoiceLabel;
                ExtendListItem.CheckValue = QuestionData[i].ChoiceCode;
                ExtendListItem.PrecisionValue = QuestionData[i].PrecisionValue;
                ExtendListItem.Text = QuestionData[i].DefaultValue;
                ExtendListItem.TxtCssClass = "ExtendTextWithDrpPrecision_TextResponse";
                ExtendTextWithDrpPrecision1.ExtendListItem.Add(ExtendListItem);
            }
            // The empty list created here is replaced by the result of the call on the next line.
            System.Collections.Generic.List<Objects.Commun.Reference> ReferencesList = new System.Collections.Generic.List<Objects.Commun.Reference>();
            ReferencesList = BLL.CommunManager.ReferencesList("AllKey", Profile.Culture, "", "FREQUENCYTYPE");
            ExtendTextWithDrpPrecision1.ExtendPrecisionListItem.Clear();
            Privetec.Web.Controls.Choices.ExtendListItem ItemPrecision;
            foreach (Objects.Commun.Reference item in ReferencesList)
            {
                ItemPrecision = new Privetec.Web.Controls.Choices.ExtendListItem();
                // Each reference's Code becomes the option value, so PrecisionValue round-trips as
                // a code rather than a label.
                ItemPrecision.CheckValue = item.Code;
                ItemPrecision.CheckText = item.Label;
                ExtendTextWithDrpPrecision1.ExtendPrecisionListItem.Add(ItemPrecision);
            }
            
            // The Deddie proportioning type disables the control whatever the other header fields
            // hold. Otherwise it is enabled only when the header type is RandomisationOut and the
            // status is Verouille. A missing header makes the 'as' cast null, and reading its
            // properties then throws.
            if ((Session[HeaderSessionKey] as FormDataHeader).ProjectProportionningType == FormDataHeader.EnumProjectProportionningType.Deddie)
            {
                ExtendTextWithDrpPrecision1.Enabled = false;
            }
            else
            {
                if ((Session[HeaderSessionKey] as FormDataHeader).FormDataHeaderType != FormDataHeader.EnumDataHeaderType.RandomisationOut ||
                    (Session[HeaderSessionKey] as FormDataHeader).ProjectStatusCode != FormDataHeader.EnumProjectStatus.Verouille)
                {
                    ExtendTextWithDrpPrecision1.Enabled = false;
                }
                else
                {
                    ExtendTextWithDrpPrecision1.Enabled = true;
                }
            }


        }

         /// <summary>
         /// This is the typed profile whose Culture selects the language of the frequency options;
         /// the cast throws if the profile is of another type.
         /// </summary>
         protected new ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)this.Context.Profile;
            }
        }

        protected new ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }
    }
}
