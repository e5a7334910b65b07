/*
 * Maps one question's FormDataDetail to a checkbox or radio list and back. SetChoiceList rebuilds
 * every list item from the details, choosing the layout and single or multiple checking from the
 * question, and adds a link to the event sheet page for treatment codes "03" and "04".
 * GetChoiceList walks both collections in step and writes each item's code, label, checked state
 * and precision data back into the detail at the same index. The details live in ViewState, and
 * whether the list is enabled depends on the form header kept in session.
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
    public class Modules_Projects_Controls_FormulaireExceptional_Choice_CheckBox: System.Web.UI.UserControl
    {
        /// <summary>Form in use: the same control answers the scheduled call's form (Formulaire/).</summary>
        protected string HeaderSessionKey { get { return AppRelativeVirtualPath.Contains("/FormulaireExceptional/") ? "FormDataHeaderExceptional" : "FormDataHeader"; } }
        /// <summary>
        /// Assigned when the control tree is built; the event accessors and both list methods
        /// dereference it, so subscribing before the list exists would throw.
        /// </summary>
        protected ExtendCheckBoxList ExtendCheckBoxList1;
        /// <summary>Raised by the list's choices (the scheduled call's Question subscribes to it).</summary>
        public event System.Web.UI.WebControls.CommandEventHandler ExtendCheckBoxListCommand { add { ExtendCheckBoxList1.ExtendCheckBoxListCommand += value; } remove { ExtendCheckBoxList1.ExtendCheckBoxListCommand -= value; } }

# region "property"

        /// <summary>
        /// Kept in ViewState so the details survive postbacks between SetChoiceList and
        /// GetChoiceList. When nothing is set, the getter creates and stores an empty
        /// FormDataDetail, so it never returns null.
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
         /// <summary>
        /// This function set the data into the structure passed in reference from the screen object
        /// </summary>

public void GetChoiceList()
{
   
    // Stops at the shorter of the two collections: with 5 details and 3 list items, only details 0
    // to 2 are updated and the rest keep their values.
    for (int i = 0; ((i < QuestionData.Count) && (i < this.ExtendCheckBoxList1.ExtendListItem.Count)); i++)
    {
        this.ExtendCheckBoxList1.GetExtendListItem(i);
        // Only the assignment just below depends on this test; the braced block after it runs for
        // every item. The displayed choice count is copied back so SetChoiceList can restore it
        // into the list.
        if (this.ExtendCheckBoxList1.ExtendDisplayedChoiceNumber != QuestionData.DisplayedResponseNumber)
            QuestionData.DisplayedResponseNumber = this.ExtendCheckBoxList1.ExtendDisplayedChoiceNumber;
        {
            // Fill the structure
            QuestionData[i].ChoiceCode = this.ExtendCheckBoxList1.ExtendListItem[i].CheckValue;
            // ChoiceValue takes the label, not the code, so the stored answer is the visible text.
            QuestionData[i].ChoiceLabel = this.ExtendCheckBoxList1.ExtendListItem[i].CheckText;

            // Fill the choice response
            QuestionData[i].ChoiceValue = QuestionData[i].ChoiceLabel;

            // default id the "checked" as true
            if (this.ExtendCheckBoxList1.ExtendListItem[i].Checked)
            {
                // A checked item becomes "1" and an unchecked one "0", the same codes
                // SetChoiceList reads back to set Checked.
                QuestionData[i].DefaultValue = "1";
            }
            else
            {
                QuestionData[i].DefaultValue = "0";
            }
            QuestionData[i].PrecisionLabel = this.ExtendCheckBoxList1.ExtendListItem[i].PrecisionLabel;

            // Whether or not the values differ, DefaultPrecisionValue ends up equal to the item's
            // PrecisionValue; the same holds for PrecisionValue further down.
            if (this.ExtendCheckBoxList1.ExtendListItem[i].PrecisionValue != QuestionData[i].DefaultPrecisionValue)
                QuestionData[i].DefaultPrecisionValue = this.ExtendCheckBoxList1.ExtendListItem[i].PrecisionValue;

            // Both branches leave PrecisionFlag equal to the item's PrecisionVisible.
            if (this.ExtendCheckBoxList1.ExtendListItem[i].PrecisionVisible != false)
                QuestionData[i].PrecisionFlag = this.ExtendCheckBoxList1.ExtendListItem[i].PrecisionVisible;
            else
                QuestionData[i].PrecisionFlag = false;

            if (this.ExtendCheckBoxList1.ExtendListItem[i].PrecisionValue != QuestionData[i].PrecisionValue)
                QuestionData[i].PrecisionValue = this.ExtendCheckBoxList1.ExtendListItem[i].PrecisionValue;
        }
    }
}

/// <summary>
/// Clears the list and rebuilds it from QuestionData, dropping any items added earlier, so
/// QuestionData must be set before this call.
/// </summary>
public void SetChoiceList()
{
    // Reinitialize

    this.ExtendCheckBoxList1.ExtendListItem.Clear();

    // Fixed layout values: 21 pixel rows, 8 and 9 pixel text for the precision label and the
    // choice text, and a precision field 120 wide holding up to 50 characters.
    this.ExtendCheckBoxList1.ExtendHeighItem = 21;
    this.ExtendCheckBoxList1.ExtendListItem.SizePixelPrecisionLabel = 8;
    this.ExtendCheckBoxList1.ExtendListItem.SizePixelCheckText = 9;
    this.ExtendCheckBoxList1.ExtendPrecisionMaxLength = 50;
    this.ExtendCheckBoxList1.ExtendWidthPrecisionValue = 120;
    // Vertical is the default; only a Horizontal orientation code overrides it.
    this.ExtendCheckBoxList1.ExtendRepeatDirection = ExtendCheckBoxList.EnumExtendRepeatDirection.Vertical;
    if (QuestionData.P_OrientationCode == Question.EnumExtendRepeatDirection.Horizontal)
    {
        this.ExtendCheckBoxList1.ExtendRepeatDirection = ExtendCheckBoxList.EnumExtendRepeatDirection.Horizontal;
    }


    // Multiple checking is the default; a question asking for radio buttons switches the list to
    // Simple, a single choice.
    this.ExtendCheckBoxList1.ExtendCheckType = ExtendCheckBoxList.EnumExtendCheckType.Multiple;
    if (QuestionData.P_CheckType == Question.EnumExtendCheckType.RadioButton)
    {
        this.ExtendCheckBoxList1.ExtendCheckType = ExtendCheckBoxList.EnumExtendCheckType.Simple;
    }



    this.ExtendCheckBoxList1.ExtendDisplayedChoiceNumber = QuestionData.DisplayedResponseNumber;
    this.ExtendCheckBoxList1.ExtendEnabled = true;

    for (int i = 0; i < QuestionData.Count; i++)
    {
        ExtendListItem _ExtendListItem = new ExtendListItem();
        _ExtendListItem.CheckText = QuestionData[i].ChoiceLabel;
        _ExtendListItem.CheckValue = QuestionData[i].ChoiceCode;
        _ExtendListItem.PrecisionValue = QuestionData[i].PrecisionValue;
        _ExtendListItem.PrecisionLabel = QuestionData[i].PrecisionLabel;
        _ExtendListItem.PrecisionValueCssClass = "ExtendCheckBoxList_PrecisionValue";
        _ExtendListItem.PrecisionLabelCssClass = "ExtendCheckBoxList_PrecisionLabel";
        _ExtendListItem.CheckCssClass = "ExtendCheckBoxList_Check";

        // Only "1" checks the item; "0", an empty string or null leave it unchecked.
        if (QuestionData[i].DefaultValue == "1")
        {
            _ExtendListItem.Checked = true;
        }
        else
        {
            _ExtendListItem.Checked = false;
        }

        if (QuestionData[i].PrecisionFlagCode == "1")
        {
            _ExtendListItem.PrecisionVisible = true;
        }
        else
        {
            _ExtendListItem.PrecisionVisible = false;
        }

        // With code "03", only choices linked to an event sheet get a link; with "04", every
        // choice does; any other code clears the link.
        if (QuestionData.AssociatedTreatmentCode == "03") // STOP
        {
            if (QuestionData[i].IsLinkedToFEI())
            {
                _ExtendListItem.HaveUrl = true;
                // Needs Session["SitePath"] to be set, or ToString throws. The choice label is
                // URL-encoded, so "Nausea & pain" becomes "Nausea+%26+pain" in EventCode, while
                // ProjectCode and PatientCode are appended unencoded.
                _ExtendListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=STOP&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=" + QuestionData.PatientCode + "&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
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
            _ExtendListItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=EFFECT&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=" + QuestionData.PatientCode + "&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
        }
        else
        {
            _ExtendListItem.HaveUrl = false;
            _ExtendListItem.Url = "";
        }
        this.ExtendCheckBoxList1.ExtendListItem.Add(_ExtendListItem);

    }
    // Throws if the session holds no header under HeaderSessionKey. The list is editable only when
    // the header type is not Nulle and the project status is Open; otherwise the whole list is
    // disabled.
    if (((Objects.Projects.FormDataHeader)Session[HeaderSessionKey]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Nulle || ((Objects.Projects.FormDataHeader)Session[HeaderSessionKey]).ProjectStatusCode != Objects.Projects.FormDataHeader.EnumProjectStatus.Open)
    {
        this.ExtendCheckBoxList1.Enabled = false;
    }
    else
    {
        this.ExtendCheckBoxList1.Enabled = true;
    }}
}
}
