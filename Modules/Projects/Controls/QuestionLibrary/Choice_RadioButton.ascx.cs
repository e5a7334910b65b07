/*
 * Moves a question's choices between QuestionData and a radio button list control. SetChoiceList
 * sets the control's fixed sizes, orientation, check type and displayed choice count. It then adds
 * one item per choice with its checked state, its precision field and, for two treatment codes, a
 * link to the event sheet page. GetChoiceList reads each item back into the choice at the same
 * index, storing the checked state as "1" or "0". Since QuestionData is held in ViewState, the
 * read can happen on a postback after the items were set.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using Objects.Projects;
using Privetec.Web.Controls.Choices;

namespace Modules.Projects.Controls.QuestionLibrary
{
    public partial class Modules_Projects_Controls_QuestionLibrary_Choice_RadioButton : System.Web.UI.UserControl
    {
        /// <summary>
        /// The radio list that both SetChoiceList and GetChoiceList fill and read.
        /// </summary>
        protected global::Privetec.Web.Controls.Choices.ExtendRadioButtonList ExtendRadioButtonList1;
        /// <summary>
        /// When the ViewState slot is empty, the first read stores and returns a new Question, so
        /// this property never yields null.
        /// </summary>
        public Objects.Projects.Question QuestionData
        {
            get
            {
                if (ViewState["QuestionData"] == null) { ViewState["QuestionData"] = new Objects.Projects.Question(); }
                return (Objects.Projects.Question)ViewState["QuestionData"];
            }
            set { ViewState["QuestionData"] = value; }
        }
        //------------------------------------------------------	
        protected void Page_Load(object sender, EventArgs e)
        {

        }
        //------------------------------------------------------	
        public void GetChoiceList()
        {
            // Loops over the control's items rather than the choices, so QuestionData must hold at
            // least as many choices as the list has items.
            for (int i = 0; i < ExtendRadioButtonList1.ExtendListItem.Count; i++)
            {
                ExtendRadioButtonList1.GetExtendListItem(i);

                // Rewritten with the same value on each pass; an empty list leaves
                // DisplayedResponseNumber as it was.
                QuestionData.DisplayedResponseNumber = ExtendRadioButtonList1.ExtendDisplayedChoiceNumber;
                QuestionData[i].ChoiceCode = ExtendRadioButtonList1.ExtendListItem[i].CheckValue;
                QuestionData[i].ChoiceLabel = ExtendRadioButtonList1.ExtendListItem[i].CheckText;

                // The checked state becomes "1" or "0", matching the "1" test SetChoiceList uses
                // to restore it.
                if (ExtendRadioButtonList1.ExtendListItem[i].Checked == true)
                { QuestionData[i].DefaultValue = "1"; }
                else
                { QuestionData[i].DefaultValue = "0"; }

                QuestionData[i].PrecisionLabel = ExtendRadioButtonList1.ExtendListItem[i].PrecisionLabel;
                QuestionData[i].DefaultPrecisionValue = ExtendRadioButtonList1.ExtendListItem[i].PrecisionValue;

                // The control's precision visibility is kept as the boolean PrecisionFlag.
                if (ExtendRadioButtonList1.ExtendListItem[i].PrecisionVisible == true)
                {
                    QuestionData[i].PrecisionFlag = true;

                }
                else
                {
                    QuestionData[i].PrecisionFlag = false;
                }
            }
        }
        //------------------------------------------------------	
        public void SetChoiceList()
        {
            // Clearing first keeps a second call from adding every choice twice.
            ExtendRadioButtonList1.ExtendListItem.Clear();
            ExtendRadioButtonList1.ExtendHeighItem = 21;

            ExtendRadioButtonList1.ExtendListItem.SizePixelPrecisionLabel = 8;
            ExtendRadioButtonList1.ExtendListItem.SizePixelCheckText = 9;
            ExtendRadioButtonList1.ExtendWidthPrecisionValue = 120;
            ExtendRadioButtonList1.ExtendPrecisionMaxLength = 50;

            // Horizontal unless the question's orientation is exactly Vertical.
            ExtendRadioButtonList1.ExtendRepeatDirection = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendRepeatDirection.Horizontal;
            if (QuestionData.P_OrientationCode == Question.EnumExtendRepeatDirection.Vertical)
            { ExtendRadioButtonList1.ExtendRepeatDirection = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendRepeatDirection.Vertical; }

            // None unless the question asks for ShowChecked; the two enums are separate types, so
            // each value is mapped by hand.
            ExtendRadioButtonList1.ExtendCheckType = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendCheckType.None;
            if (QuestionData.P_CheckType == Question.EnumExtendCheckType.ShowChecked)
            { ExtendRadioButtonList1.ExtendCheckType = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendCheckType.ShowChecked; }

            // The displayed choice count passes straight to the control, and GetChoiceList copies
            // it back.
            ExtendRadioButtonList1.ExtendDisplayedChoiceNumber = QuestionData.DisplayedResponseNumber;

            for (int i = 0; i < QuestionData.Count; i++)
            {
                var vExtendListItem = new Privetec.Web.Controls.Choices.ExtendListItem();

                vExtendListItem.CheckText = QuestionData[i].ChoiceLabel;
                vExtendListItem.CheckValue = QuestionData[i].ChoiceCode;
                vExtendListItem.PrecisionValue = QuestionData[i].DefaultPrecisionValue;
                vExtendListItem.PrecisionLabel = QuestionData[i].PrecisionLabel;
                vExtendListItem.PrecisionValueCssClass = "ExtendRadioButtonList_PrecisionValue";
                vExtendListItem.PrecisionLabelCssClass = "ExtendRadioButtonList_PrecisionLabel";
                vExtendListItem.CheckCssClass = "ExtendRadioButtonList_Check";

                // Only "1" checks the item; "0", null or anything else leaves it unchecked.
                if (QuestionData[i].DefaultValue == "1")
                { vExtendListItem.Checked = true; }
                else
                { vExtendListItem.Checked = false; }

                if (QuestionData[i].PrecisionFlagCode == "1")
                { vExtendListItem.PrecisionVisible = true; }
                else
                { vExtendListItem.PrecisionVisible = false; }

                // Treatment code "03" links only choices whose IsLinkedToFEI is true, using
                // FEITYPE=STOP. Code "04" links every choice with FEITYPE=EFFECT. Other codes give
                // no link and an empty Url.
                if (QuestionData.AssociatedTreatmentCode == "03")
                {
                    if (QuestionData[i].IsLinkedToFEI() == true)
                    {
                        vExtendListItem.HaveUrl = true;
                        // Needs Session["SitePath"], or ToString throws. The label goes into
                        // EventCode URL-encoded, and the URL ends with a quote and a space.
                        vExtendListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx"
                                                                        + "?Nature=AUTO&FEITYPE=STOP&ProjectCode=" + QuestionData.ProjectCode
                                                                        + "&PatientCode=&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel)
                                                                        + "&Mode=New02" + "\" ";
                    }
                    else
                    { vExtendListItem.HaveUrl = false; vExtendListItem.Url = ""; }
                }
                else if (QuestionData.AssociatedTreatmentCode == "04")
                {
                    vExtendListItem.HaveUrl = true;
                    // For SitePath "app", ProjectCode "P1" and label "A&B", EventCode becomes
                    // A%26B, so the ampersand in the label cannot split the query string.
                    vExtendListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx"
                                                                    + "?Nature=AUTO&FEITYPE=EFFECT&ProjectCode=" + QuestionData.ProjectCode
                                                                    + "&PatientCode=&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel)
                                                                    + "&Mode=New02" + "\" ";
                }
                else
                { vExtendListItem.HaveUrl = false; vExtendListItem.Url = ""; }

                ExtendRadioButtonList1.ExtendListItem.Add(vExtendListItem);
            }
        }
    }
}
