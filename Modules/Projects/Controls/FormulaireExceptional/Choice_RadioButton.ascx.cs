/*
 * A user control that shows one question's choices as a radio-button or checkbox list and copies
 * the user's answers back into the question's data. QuestionData, kept in ViewState, is the state
 * the two public methods share. SetChoiceList clears and rebuilds the list from QuestionData, sets
 * its layout, adds event-sheet links for some treatment codes, and enables or disables the list
 * from the form header held in Session. GetChoiceList walks the rendered items and writes each one
 * back into QuestionData at the same index, so QuestionData must hold at least as many entries as
 * the list.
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
    public class Modules_Projects_Controls_FormulaireExceptional_Choice_RadioButton : System.Web.UI.UserControl
    {
        /// <summary>Form in use: the same control answers the scheduled call's form (Formulaire/).</summary>
        protected string HeaderSessionKey { get { return AppRelativeVirtualPath.Contains("/FormulaireExceptional/") ? "FormDataHeaderExceptional" : "FormDataHeader"; } }
        protected Privetec.Web.Controls.Choices.ExtendRadioButtonList ExtendRadioButtonList1;

        /// <summary>
        /// The getter stores a new FormDataDetail in ViewState on first read, so it never returns
        /// null, and changes made through the indexer stay on the object that ViewState saves.
        /// </summary>
        public FormDataDetail QuestionData
        {
            get { if (ViewState["FormDataDetail"] != null){return (FormDataDetail)ViewState["FormDataDetail"];}else{ViewState["FormDataDetail"] = new FormDataDetail();return (FormDataDetail)ViewState["FormDataDetail"]; }   }
            set { ViewState["FormDataDetail"] = value; }
        }

        protected void Page_Load(object sender, EventArgs e)
        {
            
           
        }

        public void GetChoiceList()
        {
            // The loop is bounded by the control's item count, not by QuestionData.Count, so
            // QuestionData[i] must already exist for every rendered item.
            for (int i = 0; i < ExtendRadioButtonList1.ExtendListItem.Count; i++)
            {
                ExtendRadioButtonList1.GetExtendListItem(i);
                // The same value is written on every pass, so an empty list leaves
                // DisplayedResponseNumber unchanged.
                QuestionData.DisplayedResponseNumber = ExtendRadioButtonList1.ExtendDisplayedChoiceNumber;
                QuestionData[i].ChoiceCode = ExtendRadioButtonList1.ExtendListItem[i].CheckValue;
                QuestionData[i].ChoiceLabel = ExtendRadioButtonList1.ExtendListItem[i].CheckText;
                // ChoiceValue copies the label, not the code.
                QuestionData[i].ChoiceValue = QuestionData[i].ChoiceLabel;
                // A checked item becomes "1" and an unchecked one "0", which matches the "1" test
                // in SetChoiceList, so the selection survives a round trip.
                if (ExtendRadioButtonList1.ExtendListItem[i].Checked)
                {
                    QuestionData[i].DefaultValue = "1";
                }
                else
                {
                    QuestionData[i].DefaultValue = "0"; 
                }
                QuestionData[i].PrecisionLabel = ExtendRadioButtonList1.ExtendListItem[i].PrecisionLabel;
                QuestionData[i].DefaultPrecisionValue = ExtendRadioButtonList1.ExtendListItem[i].PrecisionValue;
                QuestionData[i].PrecisionValue = ExtendRadioButtonList1.ExtendListItem[i].PrecisionValue;
                QuestionData[i].PrecisionFlag = ExtendRadioButtonList1.ExtendListItem[i].PrecisionVisible;

            }

        }
        public void SetChoiceList()
        {
            // The list is cleared first so that a second call rebuilds it instead of adding
            // duplicate items.
            ExtendRadioButtonList1.ExtendListItem.Clear();
            ExtendRadioButtonList1.ExtendHeighItem = 21;
            ExtendRadioButtonList1.ExtendListItem.SizePixelPrecisionLabel = 8;
            ExtendRadioButtonList1.ExtendPrecisionMaxLength = 50;
            ExtendRadioButtonList1.ExtendListItem.SizePixelCheckText = 9;
            ExtendRadioButtonList1.ExtendWidthPrecisionValue = 120;
            // Vertical is the default, and only the Horizontal orientation code overrides it.
            ExtendRadioButtonList1.ExtendRepeatDirection = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendRepeatDirection.Vertical;
            if (QuestionData.P_OrientationCode == Objects.Projects.Question.EnumExtendRepeatDirection.Horizontal)
            {
                ExtendRadioButtonList1.ExtendRepeatDirection = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendRepeatDirection.Horizontal;
            }
            // The list is single-choice unless the question's check type is CheckBox, in which
            // case the same control allows several selections.
            ExtendRadioButtonList1.ExtendCheckType = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendCheckType.Simple;
            if (QuestionData.P_CheckType == Objects.Projects.Question.EnumExtendCheckType.CheckBox)
            {
                ExtendRadioButtonList1.ExtendCheckType = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendCheckType.Multiple;
            }
            ExtendRadioButtonList1.ExtendDisplayedChoiceNumber = QuestionData.DisplayedResponseNumber;
            Privetec.Web.Controls.Choices.ExtendListItem ListItem;
            for (int i = 0; i < QuestionData.Count; i++)
            {
                ListItem = new Privetec.Web.Controls.Choices.ExtendListItem();
                ListItem.CheckText = QuestionData[i].ChoiceLabel;
                ListItem.CheckValue = QuestionData[i].ChoiceCode;
                ListItem.PrecisionValue = QuestionData[i].PrecisionValue;
                ListItem.PrecisionLabel = QuestionData[i].PrecisionLabel;
                
                ListItem.PrecisionValueCssClass = "ExtendRadioButtonList_PrecisionValue";
                ListItem.PrecisionLabelCssClass = "ExtendRadioButtonList_PrecisionLabel";
                ListItem.CheckCssClass = "ExtendRadioButtonList_Check";

                // Only the exact string "1" checks the item; null, empty or "0" leave it
                // unchecked.
                if (QuestionData[i].DefaultValue == "1")
                {
                    ListItem.Checked = true;
                }
                else
                {
                    ListItem.Checked = false;
                }
                // Precision visibility follows the same rule: only a PrecisionFlagCode of exactly
                // "1" shows the precision field.
                if (QuestionData[i].PrecisionFlagCode == "1")
                {
                    ListItem.PrecisionVisible = true;
                }
                else
                {
                    ListItem.PrecisionVisible = false;
                }
                
                // With treatment code "03", only the choices for which IsLinkedToFEI() is true get
                // a link with FEITYPE=STOP. With "04", every choice gets a link with
                // FEITYPE=EFFECT. Any other code gives no links.
                if (QuestionData.AssociatedTreatmentCode == "03")
                {
                    if (QuestionData[i].IsLinkedToFEI())
                    {
                        ListItem.HaveUrl = true;
                        // The choice label is put into EventCode URL-encoded.
                        // This needs Session["SitePath"] to be set, or ToString() throws.
                        ListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=STOP&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=" + QuestionData.PatientCode + "&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                    }
                    else
                    {
                        ListItem.HaveUrl = false;
                        ListItem.Url = "";
                    }
                    
                }
                else if (QuestionData.AssociatedTreatmentCode == "04")
                {
                    ListItem.HaveUrl = true;
                    // Apart from FEITYPE=EFFECT, this URL has the same shape as the "03" link,
                    // including the need for Session["SitePath"].
                    ListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=EFFECT&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=" + QuestionData.PatientCode + "&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                }
                else
                {
                    ListItem.HaveUrl = false;
                    ListItem.Url = "";
                }  
                ExtendRadioButtonList1.ExtendListItem.Add(ListItem);
            }
            // The 'as' cast gives null if the header is missing or of another type, and reading
            // its properties then throws. The list is disabled when the header type is FormData or
            // the status is anything but Verouille. For example, a non-FormData header whose
            // status is Verouille leaves the list enabled.
            if ((Session[HeaderSessionKey] as FormDataHeader).FormDataHeaderType == FormDataHeader.EnumDataHeaderType.FormData ||
                (Session[HeaderSessionKey] as FormDataHeader).ProjectStatusCode != FormDataHeader.EnumProjectStatus.Verouille)
            {
                ExtendRadioButtonList1.Enabled = false;
            }
            else
            {
                ExtendRadioButtonList1.Enabled = true;
            }


        }

        /// <summary>
        /// This hides the base Profile with a typed cast. The cast throws if the context profile is
        /// not a ProfileCommon.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)this.Context.Profile;
            }
        }

        /// <summary>
        /// This is a typed cast of the running application instance and throws if it is not the
        /// site's global_asax class.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }
    }
}
