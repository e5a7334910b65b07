/*
 * Maps a form question's choices onto an ExtendCheckBoxList control and back. SetChoiceList clears
 * the control and adds one item per QuestionData entry, carrying its label, code, checked state
 * and precision field. For questions tied to treatment "03" or "04" it also adds a link to the
 * event-sheet page. GetChoiceList then reads the items back into the entries at the same index.
 * QuestionData sits in ViewState, so the list that SetChoiceList builds is the one GetChoiceList
 * reads on a later postback.
 */
using Objects;
using Objects.Projects;
using Privetec.Web.Controls.Choices;
using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;

namespace Modules.Projects.Controls.Questionnaires
{
    public class Modules_Projects_Controls_Questionnaires_Choice_CheckBox : System.Web.UI.UserControl
    {
        protected global::Privetec.Web.Controls.Choices.ExtendCheckBoxList ExtendCheckBoxList1;

        /// <summary>
        /// Kept in ViewState so the question and its choices survive postbacks; the getter creates
        /// an empty FormDataDetail on first read, so callers never get null.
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
            for (int i = 0; i < QuestionData.Count; i++)
            {
                // Stops at whichever list is shorter: with 4 stored choices and 2 items, only
                // entries 0 and 1 are rewritten.
                if (i >= ExtendCheckBoxList1.ExtendListItem.Count)
                { break; }
                // Item i is fetched through GetExtendListItem before any of its fields is read.
                ExtendCheckBoxList1.GetExtendListItem(i);

                // The displayed-choice count belongs to the question as a whole, so each pass
                // writes the same control value.
                QuestionData.DisplayedResponseNumber = ExtendCheckBoxList1.ExtendDisplayedChoiceNumber;
                QuestionData[i].ChoiceCode = ExtendCheckBoxList1.ExtendListItem[i].CheckValue;
                QuestionData[i].ChoiceLabel = ExtendCheckBoxList1.ExtendListItem[i].CheckText;

                // Checked maps to "1" and unchecked to "0", matching the test that SetChoiceList
                // applies.
                if (ExtendCheckBoxList1.ExtendListItem[i].Checked == true)
                { QuestionData[i].DefaultValue = "1"; }
                else
                { QuestionData[i].DefaultValue = "0"; }

                QuestionData[i].PrecisionLabel = ExtendCheckBoxList1.ExtendListItem[i].PrecisionLabel;
                QuestionData[i].DefaultPrecisionValue = ExtendCheckBoxList1.ExtendListItem[i].PrecisionValue;

                // The boolean PrecisionFlag is written here, while SetChoiceList decides
                // visibility from PrecisionFlagCode.
                if (ExtendCheckBoxList1.ExtendListItem[i].PrecisionVisible == true)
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
            // Clearing first means that calling SetChoiceList again rebuilds the list rather than
            // doubling it.
            ExtendCheckBoxList1.ExtendListItem.Clear();
            ExtendCheckBoxList1.ExtendHeighItem = 21;

            ExtendCheckBoxList1.ExtendListItem.SizePixelPrecisionLabel = 8;
            ExtendCheckBoxList1.ExtendListItem.SizePixelCheckText = 9;
            ExtendCheckBoxList1.ExtendWidthPrecisionValue = 120;
            // Precision entries are limited to 50 characters.
            ExtendCheckBoxList1.ExtendPrecisionMaxLength = 50;

            // Horizontal is the default; only P_OrientationCode Vertical switches it.
            ExtendCheckBoxList1.ExtendRepeatDirection = Privetec.Web.Controls.Choices.ExtendCheckBoxList.EnumExtendRepeatDirection.Horizontal;
            if (QuestionData.P_OrientationCode == Question.EnumExtendRepeatDirection.Vertical)
            { ExtendCheckBoxList1.ExtendRepeatDirection = Privetec.Web.Controls.Choices.ExtendCheckBoxList.EnumExtendRepeatDirection.Vertical; }

            // No check type is shown unless the question's P_CheckType is ShowChecked.
            ExtendCheckBoxList1.ExtendCheckType = Privetec.Web.Controls.Choices.ExtendCheckBoxList.EnumExtendCheckType.None;
            if (QuestionData.P_CheckType == Question.EnumExtendCheckType.ShowChecked)
            { ExtendCheckBoxList1.ExtendCheckType = Privetec.Web.Controls.Choices.ExtendCheckBoxList.EnumExtendCheckType.ShowChecked; }

            ExtendCheckBoxList1.ExtendDisplayedChoiceNumber = QuestionData.DisplayedResponseNumber;

            ExtendCheckBoxList1.ExtendEnabled = true;

            for (int i = 0; i < QuestionData.Count; i++)
            {
                var vExtendListItem = new Privetec.Web.Controls.Choices.ExtendListItem();

                vExtendListItem.CheckText = QuestionData[i].ChoiceLabel;
                vExtendListItem.CheckValue = QuestionData[i].ChoiceCode;
                vExtendListItem.PrecisionValue = QuestionData[i].DefaultPrecisionValue;
                vExtendListItem.PrecisionLabel = QuestionData[i].PrecisionLabel;
                vExtendListItem.PrecisionValueCssClass = "ExtendCheckBoxList_PrecisionValue";
                vExtendListItem.PrecisionLabelCssClass = "ExtendCheckBoxList_PrecisionLabel";
                vExtendListItem.CheckCssClass = "ExtendCheckBoxList_Check";
                // Only the exact string "1" checks the item; null or any other value leaves it
                // unchecked.
                if (QuestionData[i].DefaultValue == "1")
                { vExtendListItem.Checked = true; }
                else
                { vExtendListItem.Checked = false; }

                if (QuestionData[i].PrecisionFlagCode == "1")
                { vExtendListItem.PrecisionVisible = true; }
                else
                { vExtendListItem.PrecisionVisible = false; }

                // For treatment "03", a link is added only to choices for which IsLinkedToFEI
                // returns true, and the link carries FEITYPE=STOP.
                if (QuestionData.AssociatedTreatmentCode == "03")
                {
                    if (QuestionData[i].IsLinkedToFEI() == true)
                    {
                        vExtendListItem.HaveUrl = true;
                        // Session["SitePath"] must be set, or ToString throws. The choice label is
                        // sent URL-encoded as EventCode, and the string ends with a
                        // closing quote and space.
                        vExtendListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx"
                                                                        + "?Nature=AUTO&FEITYPE=STOP&ProjectCode=" + QuestionData.ProjectCode
                                                                        + "&PatientCode=&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel)
                                                                        + "&Mode=New02" + "\" ";
                    }
                    else
                    {
                        vExtendListItem.HaveUrl = false; vExtendListItem.Url = "";
                    }
                }
                else if (QuestionData.AssociatedTreatmentCode == "04")
                {
                    // For treatment "04", every choice gets a link with FEITYPE=EFFECT; the rest
                    // of the URL matches the "03" one, with an empty PatientCode and Mode=New02.
                    // For example, ProjectCode "P1" and the label "Skin rash" give
                    // "...&ProjectCode=P1&PatientCode=&EventCode=Skin+rash&Mode=New02".
                    vExtendListItem.HaveUrl = true;
                    vExtendListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx"
                                                                    + "?Nature=AUTO&FEITYPE=EFFECT&ProjectCode=" + QuestionData.ProjectCode
                                                                    + "&PatientCode=&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel)
                                                                    + "&Mode=New02" + "\" ";
                }
                else
                { vExtendListItem.HaveUrl = false; vExtendListItem.Url = ""; }

                // Items are added in QuestionData order, which is the index GetChoiceList relies
                // on when it reads them back.
                ExtendCheckBoxList1.ExtendListItem.Add(vExtendListItem);
            }
        }
    }
}
