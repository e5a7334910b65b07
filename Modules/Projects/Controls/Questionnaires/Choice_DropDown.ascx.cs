/*
 * Shows the choices of one question in an ExtendDropDownList and copies the user's edits back,
 * using a FormDataDetail kept in view state across postbacks. SetChoiceList rebuilds the list
 * items from QuestionData. It also gives each item a link to the event sheet page, depending on
 * the question's AssociatedTreatmentCode. GetChoiceList writes the items back into the same
 * QuestionData entries by position, so item i always maps to choice i. SetChoiceList must
 * therefore have filled the list before GetChoiceList reads it.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Privetec.Web.Controls.Choices;

using Objects.Projects;

namespace Modules.Projects.Controls.Questionnaires
{
	public class Modules_Projects_Controls_Questionnaires_Choice_DropDown : System.Web.UI.UserControl
	{
	    protected global::Privetec.Web.Controls.Choices.ExtendDropDownList ExtendDropDownList1;

		#region Propriétés
		/// <summary>
		/// The getter stores an empty FormDataDetail in ViewState on first read, so callers never
		/// get null.
		/// </summary>
		public Objects.Projects.FormDataDetail QuestionData
		{
			get 
			{ 
				if(ViewState["FormDataDetail"] != null)
					return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
				else
				{
					ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail();
					return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
				}
			}
			set 
			{ 
				ViewState["FormDataDetail"] = value;
			}
		}
		#endregion
		#region Méthodes
		protected void Page_Load(object sender, EventArgs e)
		{
		}
		public void GetChoiceList()
		{
			// The loop stops at the smaller of the two counts, so any extra choices or items are
			// left as they are. For example, with 3 choices and 2 items, only choices 0 and 1 are
			// updated.
			for(int i=0;i<QuestionData.Count && i<ExtendDropDownList1.ExtendListItem.Count;i++)
			{
				ExtendDropDownList1.GetExtendListItem(i);
				QuestionData[i].ChoiceCode = ExtendDropDownList1.ExtendListItem[i].CheckValue;
				QuestionData[i].ChoiceLabel = ExtendDropDownList1.ExtendListItem[i].CheckText;
				QuestionData[i].PrecisionFlag = ExtendDropDownList1.ExtendListItem[i].PrecisionVisible;

				// The checked state is stored as "1" or "0" in DefaultValue, which is the same
				// encoding SetChoiceList reads back.
				if(ExtendDropDownList1.ExtendListItem[i].Checked)
				{
					QuestionData[i].DefaultValue = "1";
				}
				else
				{
					QuestionData[i].DefaultValue = "0";
				}
			}
		}
		public void SetChoiceList()
		{
			// The list is cleared first so that repeated calls rebuild it rather than append
			// duplicate items.
			ExtendDropDownList1.ExtendListItem.Clear();
			ExtendDropDownList1.ExtendEnabled = true;
            ExtendDropDownList1.DrpCssClass = "DrpCssClass";
			for(int i=0;i<QuestionData.Count;i++)
			{
            ExtendListItem ExtendListItem1   = new ExtendListItem();
				ExtendListItem1.CheckText        =  QuestionData[i].ChoiceLabel;
				ExtendListItem1.CheckValue       =  QuestionData[i].ChoiceCode;


                // With code "03", only choices linked to an event sheet get a URL. With code "04",
                // every choice gets one. With any other code, no choice gets one.
                if (QuestionData.AssociatedTreatmentCode == "03") //Treatment/Stop
                {
                    if (QuestionData[i].IsLinkedToFEI())
                    {
                        ExtendListItem1.HaveUrl = true;
                        // The choice label is URL-encoded as the event code in the query string;
                        // Session["SitePath"] must be set or ToString throws.
                        ExtendListItem1.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=STOP&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                    }
                    else
                    {
                        ExtendListItem1.HaveUrl = false;
                        ExtendListItem1.Url = "";
                    }
                }
                else if (QuestionData.AssociatedTreatmentCode == "04") //Treatment/Effect
                {
                    ExtendListItem1.HaveUrl = true;
                    ExtendListItem1.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=EFFECT&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                }
                else
                {
                    ExtendListItem1.HaveUrl = false;
                    ExtendListItem1.Url = "";
                }



				// Only the exact value "1" checks the item; "0", an empty value or null leave it
				// unchecked.
				if(QuestionData[i].DefaultValue == "1")
                {
					ExtendListItem1.Checked = true;
                }
				else
                {
					ExtendListItem1.Checked = false;
                }

				ExtendDropDownList1.ExtendListItem.Add(ExtendListItem1);
			}
		}

		#endregion
	}
}
