/*
 * Maps the choices of a question to an extended check-box list and back, keeping the question in
 * ViewState across postbacks. SetChoiceList builds one list item per choice, including its label,
 * code, checked state and an optional link to the event sheet page. GetChoiceList copies each
 * item's code, label, precision visibility and checked state back into the choice at the same
 * position. Items must be built by SetChoiceList before GetChoiceList can read them.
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

namespace Modules.Projects.Controls.QuestionLibrary
{
	public partial class Modules_Projects_Controls_QuestionLibrary_Choice_CheckBox : System.Web.UI.UserControl
	{
		#region Propriétés
		/// <summary>
		/// When ViewState holds no entry, an empty Question is stored and returned, so the getter
		/// never yields null.
		/// </summary>
		public Question QuestionData
		{
			get
			{
				if(ViewState["QuestionData"] != null)
					return (Question)ViewState["QuestionData"];
				else
				{
					ViewState["QuestionData"] = new Question();
					return (Question)ViewState["QuestionData"];
				}
			}
			set
			{
				ViewState["QuestionData"] = value;
			}
		}
		#endregion
		
		#region Méthodes
		protected void Page_Load(object sender, EventArgs e)
		{

		}
		public void GetChoiceList()
		{
			// Stops at the shorter list, so choices and widget items are matched by position only.
			for(int i=0;i<QuestionData.Count && i<ExtendCheckBoxList1.ExtendListItem.Count;i++)
			{
				// Refreshes the item at this index from the widget before its values are read
				// below.
				ExtendCheckBoxList1.GetExtendListItem(i);
				QuestionData[i].ChoiceCode = ExtendCheckBoxList1.ExtendListItem[i].CheckValue;
				QuestionData[i].ChoiceLabel = ExtendCheckBoxList1.ExtendListItem[i].CheckText;
				QuestionData[i].PrecisionFlag = ExtendCheckBoxList1.ExtendListItem[i].PrecisionVisible;

				// Checked state is saved as "1" or "0", matching the test in SetChoiceList.
				if(ExtendCheckBoxList1.ExtendListItem[i].Checked)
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
			// Cleared first so that rebuilding does not add the choices twice.
			ExtendCheckBoxList1.ExtendListItem.Clear();
			ExtendCheckBoxList1.ExtendEnabled = true;
			
			for(int i=0;i<QuestionData.Count;i++)
			{
                ExtendListItem ExtendListItem1      = new ExtendListItem();
				ExtendListItem1.CheckText           =  QuestionData[i].ChoiceLabel;
				ExtendListItem1.CheckValue          =  QuestionData[i].ChoiceCode;

                // Same link rule as the drop-down: "03" links only choices tied to an event sheet,
                // "04" links all of them.
                if (QuestionData.AssociatedTreatmentCode == "03") //Treatment/Stop
                {
                    // Only choices that IsLinkedToFEI reports as linked get a STOP link; the rest
                    // have no URL.
                    if (QuestionData[i].IsLinkedToFEI())
                    {
                        ExtendListItem1.HaveUrl = true;
                        // Needs Session["SitePath"] to be set; the choice label goes into the URL
                        // without encoding.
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
                    // The event sheet opens with FEITYPE=EFFECT, and the encoded choice label is
                    // passed as EventCode.
                    ExtendListItem1.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=EFFECT&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=&EventCode=" + HttpUtility.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                }
                else
                {
                    ExtendListItem1.HaveUrl = false;
                    ExtendListItem1.Url = "";
                }
				// Only "1" checks the box; "0", null or any other value leaves it unchecked, and
				// GetChoiceList then writes back "0".
				if(QuestionData[i].DefaultValue == "1")
                    ExtendListItem1.Checked = true;
				else
					ExtendListItem1.Checked = false;
				
				ExtendCheckBoxList1.ExtendListItem.Add(ExtendListItem1);
			}
		}

		#endregion
	}
}
