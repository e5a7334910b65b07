/*
 * Shows a question's boolean choices through an ExtendBoolean control and copies the answers back
 * into the question's data. SetChoiceList builds one list item per entry of QuestionData, and
 * GetChoiceList reads the items back into those entries by position. GetChoiceList reads only
 * items that already exist, so SetChoiceList must fill the list before it. QuestionData lives in
 * ViewState and is shared by both methods.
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
	public class Modules_Projects_Controls_Questionnaires_Choice_Boolean : System.Web.UI.UserControl
	{
	    protected global::Privetec.Web.Controls.Choices.ExtendBoolean ExtendBoolean1;

		#region Propriétés
		/// <summary>
		/// The getter stores and returns an empty FormDataDetail when none is set, so callers never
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
			// Stops at the shorter list; values are matched to choices by position.
			for(int i=0;i<QuestionData.Count && i<ExtendBoolean1.ExtendListItem.Count;i++)
			{
				ExtendBoolean1.GetExtendListItem(i);
				// Code, label, checked state and precision fields are written back to the same
				// entry the item was built from.
				QuestionData[i].ChoiceCode = ExtendBoolean1.ExtendListItem[i].CheckValue;
				QuestionData[i].ChoiceLabel = ExtendBoolean1.ExtendListItem[i].CheckText;
				// Checked is saved as "1" or "0"; SetChoiceList checks the item only on exactly
				// "1".
				if(ExtendBoolean1.ExtendListItem[i].Checked)
					QuestionData[i].DefaultValue = "1";
				else
					QuestionData[i].DefaultValue = "0";

				QuestionData[i].PrecisionLabel = ExtendBoolean1.ExtendListItem[i].PrecisionLabel;
				QuestionData[i].DefaultPrecisionValue = ExtendBoolean1.ExtendListItem[i].PrecisionValue;
				QuestionData[i].PrecisionFlag = ExtendBoolean1.ExtendListItem[i].PrecisionVisible;
			}
		}
		public void SetChoiceList()
		{
			// Clearing first makes a repeated call rebuild the list instead of appending duplicate
			// items.
			ExtendBoolean1.ExtendListItem.Clear();
			ExtendBoolean1.ExtendEnabled = true;
			// Precision text is limited to 50 characters, as for the text box.
			ExtendBoolean1.ExtendPrecisionMaxLength = 50;

			// Items are added in entry order, so item i stands for QuestionData[i]. GetChoiceList
			// relies on this when it matches them by index.
			for(int i=0;i<QuestionData.Count;i++)
			{
				ExtendListItem ExtendListItem1 = new ExtendListItem();

				ExtendListItem1.CheckText =  QuestionData[i].ChoiceLabel;
				ExtendListItem1.CheckValue =  QuestionData[i].ChoiceCode;
				ExtendListItem1.PrecisionValue  = QuestionData[i].DefaultPrecisionValue;
				ExtendListItem1.PrecisionLabel  = QuestionData[i].PrecisionLabel;
		
				ExtendListItem1.PrecisionValueCssClass = "ExtendBoolean_PrecisionValue";
				ExtendListItem1.PrecisionLabelCssClass = "ExtendBoolean_PrecisionLabel";
				ExtendListItem1.CheckCssClass = "ExtendBoolean_Check";

				// Any other value, such as "0" or null, leaves the box unchecked.
				if(QuestionData[i].DefaultValue == "1")
					ExtendListItem1.Checked = true;
				else
					ExtendListItem1.Checked = false;

				// Only the flag code "1" shows the precision field.
				if(QuestionData[i].PrecisionFlagCode =="1")
					ExtendListItem1.PrecisionVisible = true;
				else
					ExtendListItem1.PrecisionVisible = false;
				ExtendBoolean1.ExtendListItem.Add(ExtendListItem1);
			}
		}
		#endregion
	}
}
