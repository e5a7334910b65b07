/*
 * Edits free-text answers for a question through the ExtendTextBox1 control, with one text field
 * plus an optional precision field per entry. SetChoiceList sizes and types the text box from the
 * question's response data type and the user's profile culture, then fills one list item per
 * entry. GetChoiceList copies the typed text and precision value back into the entries by index.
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
	public partial class Modules_Projects_Controls_QuestionLibrary_Choice_TextBox : System.Web.UI.UserControl
	{
        /// <summary>
        /// Typed view of the current request's profile; its Culture picks the text box culture in
        /// SetChoiceList.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
		#region Propriétés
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
			// Driven only by the rendered item count, so item i is written into QuestionData[i],
			// and the question must hold at least that many entries. Only DefaultValue and
			// DefaultPrecisionValue are updated.
			for(int i=0;i<ExtendTextBox1.ExtendListItem.Count;i++)
			{
				ExtendTextBox1.GetExtendListItem(i);
				QuestionData[i].DefaultValue = ExtendTextBox1.ExtendListItem[i].Text;
				QuestionData[i].DefaultPrecisionValue = ExtendTextBox1.ExtendListItem[i].PrecisionValue;
			}
		}
		public void SetChoiceList()
		{
			ExtendTextBox1.ExtendListItem.Clear();
			ExtendTextBox1.ExtendWidthPrecisionValue = 120;
			ExtendTextBox1.ExtendEnabled = true;
			ExtendTextBox1.ExtendPrecisionMaxLength = 50;
			ExtendTextBox1.ExtendMaxLength = 100;

			// Exactly "FR" selects French; every other culture value, including null, falls back
			// to English.
			if(Profile.Culture == "FR")
				ExtendTextBox1.Culture = ExtendTextBox.EnumCulture.FR;
			else
				ExtendTextBox1.Culture = ExtendTextBox.EnumCulture.EN;
			
			// R_Long maps to the control's integer type. Any response type not listed here leaves
			// height, width and type as they were before this call.
			switch(QuestionData.P_ResponseDataType)
			{
				case Question.ResponseDataType.R_String:
					ExtendTextBox1.ExtendTextHeight = 20;
					ExtendTextBox1.ExtendTextWidth = 100;
					ExtendTextBox1.ResponseDataType = ExtendTextBox.EnumResponseDataType.R_String;
					break;
				case Question.ResponseDataType.R_Long:
					ExtendTextBox1.ExtendTextHeight = 20;
					ExtendTextBox1.ExtendTextWidth = 150;
					ExtendTextBox1.ResponseDataType = ExtendTextBox.EnumResponseDataType.R_Integer;
					break;
				case Question.ResponseDataType.R_TextArea:
					ExtendTextBox1.ExtendTextHeight = 50;
					ExtendTextBox1.ExtendTextWidth = 250;
					ExtendTextBox1.ResponseDataType = ExtendTextBox.EnumResponseDataType.R_TextArea;
					break;
			}


			for(int i=0;i<QuestionData.Count;i++)
			{
				ExtendListItem ExtendListItem1 = new ExtendListItem();
				ExtendListItem1.CheckText =  QuestionData[i].ChoiceLabel;
				ExtendListItem1.CheckValue =  QuestionData[i].ChoiceCode;
				// Here DefaultValue fills the text itself, unlike the choice editors, where it is
				// a "1"/"0" checked flag.
				ExtendListItem1.Text = QuestionData[i].DefaultValue;
				ExtendListItem1.PrecisionValue = QuestionData[i].DefaultPrecisionValue;
				ExtendListItem1.PrecisionLabel = QuestionData[i].PrecisionLabel;
				ExtendListItem1.PrecisionValueCssClass = "ExtendTextBox_PrecisionValue";
				ExtendListItem1.PrecisionLabelCssClass = "ExtendTextBox_PrecisionLabel";
				ExtendListItem1.TxtCssClass = "ExtendTextBox_TextResponse";
				if(QuestionData[i].PrecisionFlagCode =="1")
					ExtendListItem1.PrecisionVisible = true;
				else
					ExtendListItem1.PrecisionVisible = false;
				ExtendTextBox1.ExtendListItem.Add(ExtendListItem1);
			}
		}
		#endregion
	}
}
