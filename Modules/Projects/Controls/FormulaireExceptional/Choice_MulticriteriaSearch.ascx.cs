/*
 * Shows the retained products of a search-type question as a list of checked items and reads the
 * user's edits back into QuestionData, which ViewState carries across postbacks. SetChoiceList
 * takes the form header from the session under HeaderSessionKey, builds the search-page URL and
 * the list, and decides whether the search button is enabled. GetChoiceList reads the checked
 * state and precision of each item back. The two virtual properties are the only things the
 * derived Formulaire class changes, so one implementation serves both forms.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using Privetec.Web.Controls.Choices;

namespace Modules.Projects.Controls.FormulaireExceptional
{
    /// <summary>
    /// Answer control of a search-type question (response type "8") in a form being filled: the
    /// retained products are the question's choices; its search button opens
    /// MulticriteriaSearch.aspx for the form in use, which writes the retained products back into
    /// that form (Session FormDataHeaderExceptional here, FormDataHeader for the scheduled call).
    /// </summary>
    public class Modules_Projects_Controls_FormulaireExceptional_Choice_MulticriteriaSearch : System.Web.UI.UserControl
    {
        protected Privetec.Web.Controls.Choices.ExtendMulticriteriaSearch ExtendMulticriteriaSearch1;

        public event CommandEventHandler ExtendMulticriteriaSearchCommand;

        /// <summary>
        /// "SaisieExep" for the exceptional entry; the scheduled call's control says "FollowUp".
        /// </summary>
        protected virtual string CallCenterMode
        {
            get { return "SaisieExep"; }
        }

        protected virtual string HeaderSessionKey
        {
            get { return "FormDataHeaderExceptional"; }
        }

        public Objects.Projects.FormDataDetail QuestionData
        {
            get
            {
                // Created lazily on first read, so callers can index QuestionData without a null
                // check.
                if (ViewState["FormDataDetail"] == null)
                    ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail();
                return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
            }
            set { ViewState["FormDataDetail"] = value; }
        }

        protected void Page_Load(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// The retained products are kept by MulticriteriaSearch.aspx; each item posts only its
        /// precision value.
        /// </summary>
        public void GetChoiceList()
        {
            // The loop stops at the shorter of the two lists, so a count mismatch never indexes
            // past either end.
            for (int i = 0; i < QuestionData.Count && i < ExtendMulticriteriaSearch1.ExtendListItem.Count; i++)
            {
                // Each item is refreshed before it is read, so the values below reflect the posted
                // state.
                ExtendMulticriteriaSearch1.GetExtendListItem(i);
                // Unlike the choice label, the value stored here is "1" or "0", taken from the
                // item's checked state.
                QuestionData[i].ChoiceValue = ExtendMulticriteriaSearch1.ExtendListItem[i].Checked ? "1" : "0";
                QuestionData[i].PrecisionValue = ExtendMulticriteriaSearch1.ExtendListItem[i].PrecisionValue;
            }
        }

        public void SetChoiceList()
        {
            // Session[HeaderSessionKey] must hold a FormDataHeader; if it is missing, header is
            // null and the first header.ProjectCode read below throws.
            Objects.Projects.FormDataHeader header = (Objects.Projects.FormDataHeader)Session[HeaderSessionKey];

            // Clearing first keeps repeated calls from adding the same items twice.
            ExtendMulticriteriaSearch1.ExtendListItem.Clear();
            ExtendMulticriteriaSearch1.ExtendHeighItem = 21;
            ExtendMulticriteriaSearch1.ExtendWidthPrecisionValue = 120;
            ExtendMulticriteriaSearch1.ExtendRepeatDirection = ExtendMulticriteriaSearch.EnumExtendRepeatDirection.Vertical;
            ExtendMulticriteriaSearch1.ExtendDisplayedChoiceNumber = QuestionData.DisplayedResponseNumber;
            // Every header and question value is URL-encoded before it goes into the query string.
            // Session["SitePath"] is concatenated as an object, so a missing value yields
            // "//Modules/..." instead of throwing.
            ExtendMulticriteriaSearch1.ExtendMulticriteriaSearchURL = "/" + Session["SitePath"] + "/Modules/Projects/WebUI/MulticriteriaSearch.aspx?ProjectCode=" + HttpUtility.UrlEncode(header.ProjectCode)
                + "&CallCenterMode=" + CallCenterMode
                + "&VisiteTypeCode=" + HttpUtility.UrlEncode(header.VisiteTypeCode)
                + "&DestinationKey=" + HttpUtility.UrlEncode(header.DestinationKey)
                + "&SourceKey=" + HttpUtility.UrlEncode(header.SourceKey)
                + "&FormCode=" + HttpUtility.UrlEncode(header.FormCode)
                + "&PatientCode=" + HttpUtility.UrlEncode(header.PatientCode)
                + "&QuestionCode=" + HttpUtility.UrlEncode(QuestionData.QuestionCode)
                + "&QuestionLabel=" + HttpUtility.UrlEncode(QuestionData.QuestionLabel)
                + "&Mode=PRODUCTION";
            ExtendMulticriteriaSearch1.ExtendImageFindCssClass = "ExtendImageFindCssClass";
            // The image path combines the profile's Theme and Culture, for example Theme "Blue"
            // and Culture "fr" give the folder "Blue_fr".
            ExtendMulticriteriaSearch1.ExtendImageFindURL = "/" + Session["SitePath"] + "/App_Themes/" + Context.Profile["Theme"] + "_" + Context.Profile["Culture"] + "/Images/ImgCommun/img_mn_serach_grid.gif";
            ExtendMulticriteriaSearch1.ExtendImageFindToolTip = Resources.Commun.LblSearch;
            // Both conditions must hold: a Canceled header or any project status other than Opened
            // disables the search.
            ExtendMulticriteriaSearch1.ExtendEnabled = header.FormDataHeaderType != Objects.Projects.FormDataHeader.EnumDataHeaderType.Canceled
                && header.ProjectStatusCode == Objects.Projects.FormDataHeader.EnumProjectStatus.Opened;

            for (int i = 0; i < QuestionData.Count; i++)
            {
                ExtendListItem item = new ExtendListItem();
                item.CheckText = QuestionData[i].ChoiceLabel;
                item.CheckValue = QuestionData[i].ChoiceCode;
                // Every retained product is shown checked, whatever its stored DefaultValue.
                item.Checked = true;
                item.PrecisionValue = QuestionData[i].PrecisionValue;
                item.PrecisionLabel = QuestionData[i].PrecisionLabel;
                // Only the exact string "1" shows the precision box; any other code, including
                // null, hides it.
                item.PrecisionVisible = QuestionData[i].PrecisionFlagCode == "1";
                item.PrecisionValueCssClass = "ExtendMulticriteriaSearch_PrecisionValue";
                item.PrecisionLabelCssClass = "ExtendMulticriteriaSearch_PrecisionLabel";
                item.CheckCssClass = "ExtendMulticriteriaSearch_Check";
                ExtendMulticriteriaSearch1.ExtendListItem.Add(item);
            }
        }

        protected void ExtendMulticriteriaSearch_ExtendMulticriteriaSearchCommand(object sender, CommandEventArgs e)
        {
            // Re-raised to the parent with a new CommandEventArgs that copies the name and
            // argument; with no subscriber the command is dropped.
            if (ExtendMulticriteriaSearchCommand != null)
                ExtendMulticriteriaSearchCommand(sender, new CommandEventArgs(e.CommandName, e.CommandArgument));
        }
    }
}

namespace Modules.Projects.Controls.Formulaire
{
    /// <summary>
    /// The same answer control in the scheduled call's form (Formulaire/Choice_MulticriteriaSearch.ascx,
    /// markup over this class); the search updates Session FormDataHeader.
    /// </summary>
    public class Modules_Projects_Controls_Formulaire_Choice_MulticriteriaSearch : Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Choice_MulticriteriaSearch
    {
        /// <summary>
        /// Only the mode and the session key differ, so the search page writes its results into the
        /// scheduled call's header.
        /// </summary>
        protected override string CallCenterMode
        {
            get { return "FollowUp"; }
        }

        protected override string HeaderSessionKey
        {
            get { return "FormDataHeader"; }
        }
    }
}
