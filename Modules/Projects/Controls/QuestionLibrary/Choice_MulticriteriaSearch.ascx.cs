/*
 * Binds a question's list of choices to an ExtendMulticriteriaSearch control and back.
 * SetChoiceList rebuilds the control's items from QuestionData. GetChoiceList copies the items, as
 * the user left them, into the QuestionData entries at the same index. Checked state is stored as
 * the strings "1" and "0", and the layout settings come from the question itself. The question
 * lives in ViewState, so SetChoiceList must run before GetChoiceList on a later postback, so that
 * the control's items and the stored choices line up by position.
 */
using System;
using System.Web.UI;
using Privetec.Web.Controls.Choices ;

namespace Modules.Projects.Controls.QuestionLibrary
{
    public class Modules_Projects_Controls_QuestionLibrary_Choice_MulticriteriaSearch : System.Web.UI.UserControl
    {
        protected Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch ExtendMulticriteriaSearch1;

        #region Properties

        /// <summary>
        /// Held in ViewState so the question survives postbacks; the getter never returns null,
        /// since on first read it stores and returns an empty Question.
        /// </summary>
        public Objects.Projects.Question QuestionData
        {
            get
            {
                if (ViewState["QuestionData"] != null)
                    return (Objects.Projects.Question)ViewState["QuestionData"];

                ViewState["QuestionData"] = new Objects.Projects.Question();
                return (Objects.Projects.Question)ViewState["QuestionData"];
            }
            set { ViewState["QuestionData"] = value; }
        }

        #endregion Properties

        #region Events

        protected void Page_Load(object sender, EventArgs e)
        {
        }

        #endregion Events

        #region Public Methods

        /// <summary>
        /// Récupération des valeurs choix
        /// </summary>
        public void GetChoiceList()
        {
            // Stops at the shorter of the two lists, so with 5 stored choices and 3 control items
            // only choices 0 to 2 are updated, and choices 3 and 4 keep their old values.
            for (int i = 0; i < QuestionData.Count && i < ExtendMulticriteriaSearch1.ExtendListItem.Count; i++)
            {
                // Each item is fetched through GetExtendListItem before any of its fields is read.
                ExtendMulticriteriaSearch1.GetExtendListItem(i);
                // The displayed-choice count belongs to the whole question, so every pass of the
                // loop rewrites it with the same control value.
                QuestionData.DisplayedResponseNumber = ExtendMulticriteriaSearch1.ExtendDisplayedChoiceNumber;
                (QuestionData[i]).ChoiceCode = ExtendMulticriteriaSearch1.ExtendListItem[i].CheckValue;
                (QuestionData[i]).ChoiceLabel = ExtendMulticriteriaSearch1.ExtendListItem[i].CheckText;
                // A checked item becomes DefaultValue "1" and an unchecked one "0", the encoding
                // that SetChoiceList tests when it rebuilds the list.
                if (ExtendMulticriteriaSearch1.ExtendListItem[i].Checked)
                    ((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultValue = "1";
                else
                    ((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultValue = "0";
                ((Objects.Projects.QuestionChoice)QuestionData[i]).PrecisionLabel = ExtendMulticriteriaSearch1.ExtendListItem[i].PrecisionLabel;
                ((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultPrecisionValue = ExtendMulticriteriaSearch1.ExtendListItem[i].PrecisionValue;
                ((Objects.Projects.QuestionChoice)QuestionData[i]).PrecisionFlag = ExtendMulticriteriaSearch1.ExtendListItem[i].PrecisionVisible;
            }
        }

        /// <summary>
        /// Affichage des valeurs choix
        /// </summary>
        public void SetChoiceList()
        {
            // Clearing first keeps a second call from appending a second copy of every choice.
            ExtendMulticriteriaSearch1.ExtendListItem.Clear();
            ExtendMulticriteriaSearch1.ExtendHeighItem = 21;
            ExtendMulticriteriaSearch1.ExtendListItem.SizePixelPrecisionLabel = 8;
            ExtendMulticriteriaSearch1.ExtendListItem.SizePixelCheckText = 9;
            ExtendMulticriteriaSearch1.ExtendWidthPrecisionValue = 120;
            // Vertical is the default; only a question whose P_OrientationCode is Horizontal
            // switches the layout, whereas Choice_CheckBox defaults to Horizontal.
            ExtendMulticriteriaSearch1.ExtendRepeatDirection = ExtendMulticriteriaSearch.EnumExtendRepeatDirection.Vertical;
            if (QuestionData.P_OrientationCode == Objects.Projects.Question.EnumExtendRepeatDirection.Horizontal)
                ExtendMulticriteriaSearch1.ExtendRepeatDirection = ExtendMulticriteriaSearch.EnumExtendRepeatDirection.Horizontal;

            // The check type here is always CheckBoxList, whatever the question's own check
            // setting.
            ExtendMulticriteriaSearch1.ExtendCheckType = ExtendMulticriteriaSearch.EnumExtendCheckType.CheckBoxList;
            ExtendMulticriteriaSearch1.ExtendDisplayedChoiceNumber = QuestionData.DisplayedResponseNumber;
            // Session["SitePath"] must be set, or ToString throws. With SitePath "App" the link
            // starts "/App/Modules/Projects/WebUI/MulticriteriaSearch.aspx", and every query value
            // except CallCenterMode and Mode is left empty.
            ExtendMulticriteriaSearch1.ExtendMulticriteriaSearchURL = "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Projects/WebUI/MulticriteriaSearch.aspx?ProjectCode=&CallCenterMode=QuestionsLaibrary&VisiteTypeCode=&DestinationKey=&SourceKey=&FormCode=&PatientCode=&QuestionCode=&QuestionLabel=&Mode=PRODUCTION\" ";
            ExtendMulticriteriaSearch1.ExtendImageFindCssClass = "ExtendImageFindCssClass";
            // The icon path joins the profile's Theme and Culture with an underscore, so Theme
            // "Blue" and Culture "fr-FR" give ".../App_Themes/Blue_fr-FR/Images/ImgCommun/...".
            ExtendMulticriteriaSearch1.ExtendImageFindURL = "/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + System.Web.HttpContext.Current.Profile["Theme"].ToString() + "_" + System.Web.HttpContext.Current.Profile["Culture"].ToString() + "/Images/ImgCommun/img_mn_serach_grid.gif";
            ExtendMulticriteriaSearch1.ExtendImageFindToolTip = Resources.Commun.LblSearch;
            ExtendMulticriteriaSearch1.ExtendEnabled = true;

            for (int i = 0; i < QuestionData.Count; i++)
            {
                Privetec.Web.Controls.Choices.ExtendListItem listitem = new Privetec.Web.Controls.Choices.ExtendListItem();

                listitem.CheckText = ((Objects.Projects.QuestionChoice)QuestionData[i]).ChoiceLabel;
                listitem.CheckValue = ((Objects.Projects.QuestionChoice)QuestionData[i]).ChoiceCode;
                listitem.PrecisionValue = ((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultPrecisionValue;
                listitem.PrecisionLabel = ((Objects.Projects.QuestionChoice)QuestionData[i]).PrecisionLabel;
                listitem.PrecisionValueCssClass = "ExtendMulticriteriaSearch_PrecisionValue";
                listitem.PrecisionLabelCssClass = "ExtendMulticriteriaSearch_PrecisionLabel";
                listitem.CheckCssClass = "ExtendMulticriteriaSearch_Check";
                // Only the exact string "1" checks the box; null, "0" or any other value leaves it
                // unchecked.
                if (((Objects.Projects.QuestionChoice)QuestionData[i]).DefaultValue == "1")
                    listitem.Checked = true;
                else
                    listitem.Checked = false;
                // Visibility is read from PrecisionFlagCode here, while GetChoiceList writes the
                // boolean PrecisionFlag back.
                if (((Objects.Projects.QuestionChoice)QuestionData[i]).PrecisionFlagCode == "1")
                    listitem.PrecisionVisible = true;
                else
                    listitem.PrecisionVisible = false;

                ExtendMulticriteriaSearch1.ExtendListItem.Add(listitem);
            }

        }

        #endregion Public Methods
    }
}
