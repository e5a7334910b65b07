/*
 * Maps one question's FormDataDetail to a drop-down list and back, in the same way as the checkbox
 * choice control but with no precision fields in the rebuilt items. SetChoiceList creates one item
 * per detail, carrying its code, label and selected state, plus a link to the event sheet page for
 * treatment codes "03" and "04". GetChoiceList writes each item's code, label, selection and
 * precision data back to the detail at the same index. The details persist in ViewState, and the
 * list is disabled when the session's form header is Nulle or its project is not Open.
 */
using System;
using Objects.Projects;
using Privetec.Web.Controls.Choices ;  



using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Xml.Linq;

namespace Modules.Projects.Controls.FormulaireExceptional
{
    public class Modules_Projects_Controls_FormulaireExceptional_Choice_DropDown: System.Web.UI.UserControl
    {
        /// <summary>Form in use: the same control answers the scheduled call's form (Formulaire/).</summary>
        protected string HeaderSessionKey { get { return AppRelativeVirtualPath.Contains("/FormulaireExceptional/") ? "FormDataHeaderExceptional" : "FormDataHeader"; } }
        /// <summary>
        /// Built with the control tree; every method below dereferences it.
        /// </summary>
        protected Privetec.Web.Controls.Choices.ExtendDropDownList ExtendDropDownList1;

#region "property"

	
        /// <summary>
        /// Stored in ViewState under the same "FormDataDetail" key as the other choice controls;
        /// each control has its own ViewState, so the keys do not collide. When nothing is set, the
        /// getter stores and returns an empty FormDataDetail.
        /// </summary>
        public Objects.Projects.FormDataDetail QuestionData
        {
            set
            {
                ViewState["FormDataDetail"] = value;

            }
            get
            {
                if (ViewState["FormDataDetail"] != null)
                    return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
                else
                {
                    ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail();
                    return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
                }
            }
        }


        #endregion
# region "event"
        protected void Page_Load(object sender, EventArgs e)
        {
            
        }

        #endregion

        public void GetChoiceList()
        {
            // Bounded by both counts, so any details beyond the list's items are left as they
            // were.
            for (int i = 0; ((i < QuestionData.Count) && (i < this.ExtendDropDownList1.ExtendListItem.Count)); i++)
            {
                this.ExtendDropDownList1.GetExtendListItem(i);
                {
                    // Fill the structure
                    QuestionData[i].ChoiceCode = this.ExtendDropDownList1.ExtendListItem[i].CheckValue;
                    QuestionData[i].ChoiceLabel = this.ExtendDropDownList1.ExtendListItem[i].CheckText;
                    // The answer value is the label text, not the code.
                    QuestionData[i].ChoiceValue = QuestionData[i].ChoiceLabel;

                    // Copied as is; SetChoiceList sets no precision data on drop-down items, so
                    // what comes back here is whatever the item holds.
                    QuestionData[i].PrecisionFlag = this.ExtendDropDownList1.ExtendListItem[i].PrecisionVisible;



                    // default id the "checked" as true
                    if (this.ExtendDropDownList1.ExtendListItem[i].Checked)
                    {
                        // The selected item maps to "1" and the others to "0", matching the test
                        // SetChoiceList uses to restore Checked.
                        QuestionData[i].DefaultValue = "1";
                    }
                    else
                    {
                        QuestionData[i].DefaultValue = "0";
                    }
                    // Both precision fields receive the same value.
                    QuestionData[i].PrecisionValue = this.ExtendDropDownList1.ExtendListItem[i].PrecisionValue;
                    QuestionData[i].DefaultPrecisionValue = this.ExtendDropDownList1.ExtendListItem[i].PrecisionValue;
                }
            }
        }

        /// <summary>
        /// Rebuilds the list from QuestionData after clearing any items already in it.
        /// </summary>
        public void SetChoiceList()
        {
            // Reinitialize

            this.ExtendDropDownList1.ExtendListItem.Clear();
            this.ExtendDropDownList1.ExtendEnabled = true;
            // Applies the DrpCssClass style class to the drop-down.
            this.ExtendDropDownList1.DrpCssClass = "DrpCssClass";

            for (int i = 0; i < QuestionData.Count; i++)
            {
                Privetec.Web.Controls.Choices.ExtendListItem _ExtendListItem = new Privetec.Web.Controls.Choices.ExtendListItem();
                _ExtendListItem.CheckText = QuestionData[i].ChoiceLabel;
                _ExtendListItem.CheckValue = QuestionData[i].ChoiceCode;
                // Precision doesn't exist in the dropdownlist





                if (QuestionData.AssociatedTreatmentCode == "03") // STOP
                {
                    // With code "03", only choices linked to an event sheet get a link; code "04"
                    // links every choice.
                    if (QuestionData[i].IsLinkedToFEI())
                    {
                        _ExtendListItem.HaveUrl = true;
                        // Unlike the checkbox list's link, this URL has no Nature parameter.
                        // Session["SitePath"] must be set, and the label is URL-encoded into
                        // EventCode.
                        _ExtendListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?FEITYPE=STOP&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=" + QuestionData.PatientCode + "&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                    }
                    else
                    {
                        _ExtendListItem.HaveUrl = false;
                        _ExtendListItem.Url = "";
                    }
                }
                else if (QuestionData.AssociatedTreatmentCode == "04") // EFFECT
                {
                    _ExtendListItem.HaveUrl = true;
                    _ExtendListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?FEITYPE=EFFECT&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=" + QuestionData.PatientCode + "&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                }
                else
                {
                    _ExtendListItem.HaveUrl = false;
                    _ExtendListItem.Url = "";
                }


                // Only the code "1" marks the item Checked; every other value leaves it unchecked.
                if (QuestionData[i].DefaultValue == "1")
                {
                    _ExtendListItem.Checked = true;
                }
                else
                {
                    _ExtendListItem.Checked = false;
                }

                this.ExtendDropDownList1.ExtendListItem.Add(_ExtendListItem);
            }

            // Needs a FormDataHeader in session under HeaderSessionKey; otherwise the cast yields
            // null and the read throws. The list is enabled only for a non-Nulle header on an Open
            // project.
            if (((Objects.Projects.FormDataHeader)Session[HeaderSessionKey]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Nulle || ((Objects.Projects.FormDataHeader)Session[HeaderSessionKey]).ProjectStatusCode != Objects.Projects.FormDataHeader.EnumProjectStatus.Open)
            {
                this.ExtendDropDownList1.Enabled = false;
            }
            else
            {
                this.ExtendDropDownList1.Enabled = true;
            }
        }
}
}
