/*
 * Shows one question from the question library: a live preview in the first dockable object and,
 * in the second, either its detail fields or the forms that use it. The current question and its
 * code are kept in session, under "QuestionData" and "D_QuestionCode", so they last across
 * postbacks and Anthem callbacks. A web-part connection passes a code to Consommation, which
 * reloads the question, picks which layout radio list is shown, and refreshes the preview, the
 * detail labels and the dependency list. The three layout radio lists each call BindData, which
 * writes their choices onto the session question before handing it to the preview area.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using BLL;
using Objects.Commun;
using Objects.Projects;
using Resources;
using Anthem;

namespace Modules.Projects.Controls
{
    public class Modules_Projects_Controls_QuestionLibraryDetail : System.Web.UI.UserControl
    {
        /// <summary>
        /// Docking manager whose skin is set from the profile theme on the first load only.
        /// </summary>
        protected Telerik.WebControls.RadDockingManager RDM;
        protected System.Web.UI.WebControls.Label LblTitleVisibility;
        protected Anthem.Label LblTitle;
        protected Anthem.RadioButtonList RbtTitleVisibility;
        protected Anthem.RadioButtonList RbtOrientation;
        protected Anthem.RadioButtonList RbtReturnToLigne;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblRadDockingZone0;
        protected Anthem.Panel PnlRadDockingZone0;
        protected Telerik.WebControls.RadDockableObject RadDockableObject0;
        protected Telerik.WebControls.RadDockingZone RadDockingZone0;
        protected Anthem.Label LblRadDockingZone1;
        protected Anthem.RadioButtonList RbtnViewDetail;
        protected Anthem.Panel PnlRadDockingZone1;
        protected Telerik.WebControls.RadDockableObject RadDockableObject1;
        protected Telerik.WebControls.RadDockingZone RadDockingZone1;
        protected Anthem.Panel PnlParamDetail;

        /// <summary>
        /// Filling the radio lists and the label texts happens only on the first load, because
        /// their selections must survive postbacks. BindData runs on every request where the
        /// session question has a code, so the preview always reflects the current selections.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (Page.IsPostBack == false)
            {
                FillDrps();
                InitializeGlobalization();

                // A question with response type "8" is cleared and rebuilt from the
                // "MulticriteriaSearchResultList" session entry. If that entry is missing, the
                // cast passes null on to DataTransforme.
                if (QuestionData.ResponseTypeCode == "8")
                {
                    QuestionData.Clear();
                    Objects.Commun.Commun.DataTransforme((List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"], QuestionData);
                }
                Objects.Commun.Commun.SetSginToRDM(RDM, this.Profile.Theme);
            }
            if (string.IsNullOrEmpty(QuestionData.QuestionCode) == false)
            {
                BindData();
            }
        }

        /// <summary>
        /// Consumer end of the "FournisseurConsommateur" web-part connection; the provider supplies
        /// the selected question code through IPartageQuestionCode.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageQuestionCode c)
        {
            if (QuestionCode != c.QuestionCode)
                QuestionCode = c.QuestionCode;

            // Replaces the session question with a fresh fetch keyed on "QuestionCode" in the
            // profile culture, so display flags set on the previous object are dropped.
            QuestionData = ProjectManager.QuestionsGet("QuestionCode", QuestionCode, Profile.Culture);

            if (QuestionData.ResponseTypeCode == "8")
            {
                QuestionData.Clear();
                Objects.Commun.Commun.DataTransforme((List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"], QuestionData);
            }

            // Types "5" and "8" with disposition "1" show the return-to-line list; other
            // dispositions of those types show the orientation list; every other type shows the
            // return-to-line list. Example: type "5" with disposition "2" makes only
            // RbtOrientation visible.
            if (QuestionData.ResponseTypeCode == "5" || QuestionData.ResponseTypeCode == "8")
            {
                if (QuestionData.QuestionDispositionCode == "1")
                {
                    RbtOrientation.Visible = false;
                    RbtReturnToLigne.Visible = true;
                }
                else
                {
                    RbtOrientation.Visible = true;
                    RbtReturnToLigne.Visible = false;
                }
            }
            else
            {
                RbtOrientation.Visible = false;
                RbtReturnToLigne.Visible = true;
            }

            // Anthem re-renders only controls flagged this way in a callback response, so without
            // these lines the visibility changes would not reach the browser.
            RbtOrientation.UpdateAfterCallBack = true;
            RbtReturnToLigne.UpdateAfterCallBack = true;
            BindData();
            FillDetail();
            if (QuestionCode != null)
                FillDep(QuestionCode);
        }

        /// <summary>
        /// Builds HTML in the LstDep label listing each form header that uses the question, one
        /// line per form as bold project code, then the form label. A horizontal rule separates
        /// groups whenever the project code changes. Example: (P1,A), (P1,B), (P2,C) gives P1: A,
        /// P1: B, a rule, then P2: C. Grouping follows list order, so a project that reappears
        /// later gets another rule. Values are HTML-encoded because the label text is rendered as
        /// markup.
        /// </summary>
        private void FillDep(string code)
        {
            List<FormHeader> lFormHeader = new List<FormHeader>();
            lFormHeader = ProjectManager.FormHeadersList("QuestionCode", "", code, Profile.Culture);
            ((Anthem.Label)RadDockableObject1.FindControl("LstDep")).Text = "";
            // The empty start value makes the first header always count as a change of project,
            // and the counter i keeps the rule from being written before the first entry.
            string lProjectCode = "";
            int i = 0;
            foreach (FormHeader lFormHeadertmp in lFormHeader)
            {
                if (lProjectCode != lFormHeadertmp.ProjectCode)
                {
                    lProjectCode = lFormHeadertmp.ProjectCode;
                    if (i != 0)
                        ((Anthem.Label)RadDockableObject1.FindControl("LstDep")).Text += "<hr width='50%' />";
                }
                ((Anthem.Label)RadDockableObject1.FindControl("LstDep")).Text += "<Strong>" + HttpUtility.HtmlEncode(lFormHeadertmp.ProjectCode) + "</Strong>: " + HttpUtility.HtmlEncode(lFormHeadertmp.FormLabel) + "<BR>";
                i++;
            }

            // With no headers at all, the label shows the empty-dependency message instead of
            // staying blank.
            if(i==0)
                ((Anthem.Label)RadDockableObject1.FindControl("LstDep")).Text = Resources.Messages.EmptyDepandancy;
        }

        /// <summary>
        /// Copies the session question into the detail labels of the second dockable object,
        /// HTML-encoding each text value and formatting the dates as short dates in the current
        /// culture. With no question code, every label is cleared, and the created and modified
        /// labels keep a single space as padding.
        /// </summary>
        private void FillDetail()
        {
            List<Question> lQuestionData = new List<Question>();

            if (string.IsNullOrEmpty(QuestionData.QuestionCode) == false)
            {
                lQuestionData.Add(QuestionData);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionCode")).Text = HttpUtility.HtmlEncode(QuestionData.QuestionCode);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionLabel")).Text = HttpUtility.HtmlEncode(QuestionData.QuestionLabel);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionRequest")).Text = HttpUtility.HtmlEncode(QuestionData.QuestionRequest);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionNatureLabel")).Text = HttpUtility.HtmlEncode(QuestionData.QuestionNatureLabel);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataProjectLabel")).Text = HttpUtility.HtmlEncode(QuestionData.ProjectLabel);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataResponseTypeLabel")).Text = HttpUtility.HtmlEncode(QuestionData.ResponseTypeLabel);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataRequiredResponseLabel")).Text = HttpUtility.HtmlEncode(QuestionData.RequiredResponseLabel);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionDisposition")).Text = HttpUtility.HtmlEncode(QuestionData.QuestionDispositionLabel);
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataCreatedBy")).Text = " " + HttpUtility.HtmlEncode(QuestionData.CreatedBy) + " ";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataCreatedDate")).Text = " " + QuestionData.CreatedDate.ToShortDateString() + " ";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataModifiedBy")).Text = " " + HttpUtility.HtmlEncode(QuestionData.ModifiedBy) + " ";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataModifiedDate")).Text = " " + QuestionData.ModifiedDate.ToShortDateString() + " ";
            }
            else
            {
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionCode")).Text = "";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionLabel")).Text = "";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionRequest")).Text = "";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionNatureLabel")).Text = "";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataProjectLabel")).Text = "";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataResponseTypeLabel")).Text = "";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataRequiredResponseLabel")).Text = "";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataQuestionDisposition")).Text = "";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataCreatedBy")).Text = " ";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataCreatedDate")).Text = " ";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataModifiedBy")).Text = " ";
                ((Anthem.Label)RadDockableObject1.FindControl("LblDataModifiedDate")).Text = " ";
            }
        }

        /// <summary>
        /// Fills both lists from the "REFERENCE" entries for the profile culture. A default is
        /// selected only when that value exists, because setting SelectedValue to a value missing
        /// from the items throws. Orientation "2" is read by BindData as vertical, and title
        /// visibility "1" as shown.
        /// </summary>
        private void FillDrps()
        {
            Objects.Commun.Commun.FillRbt("ORIENTATION", "REFERENCE",this.RbtOrientation , Profile.Culture);
            if (RbtOrientation.Items.FindByValue("2") != null)
                RbtOrientation.SelectedValue = "2";

            Objects.Commun.Commun.FillRbt("OUINON", "REFERENCE", this.RbtTitleVisibility, Profile.Culture);
            if (RbtTitleVisibility.Items.FindByValue("1") != null)
                RbtTitleVisibility.SelectedValue = "1";
        }

        /// <summary>
        /// Sets the localized captions. Items[0] and Items[1] of RbtnViewDetail and
        /// RbtReturnToLigne must already exist from the markup, or these lines throw. The created
        /// and modified dates share the same "at" caption.
        /// </summary>
        private void InitializeGlobalization()
        {
            LblRadDockingZone0.Text = Resources.Projects.LblViewer;
            RbtnViewDetail.Items[0].Text = Resources.Projects.LblDetail;
            RbtnViewDetail.Items[1].Text = Resources.Commun.MnuDependencyList;

            ((Anthem.Label)RadDockableObject1.FindControl("LblQuestionCode")).Text = Resources.Commun.LblCode + " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblQuestionLabel")).Text = Resources.Projects.LblQuestionLabel+ " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblQuestionNatureLabel")).Text = Resources.Projects.LblQuestionNature+ " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblQuestionRequest")).Text = Resources.Projects.LblRequest+ " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblProjectLabel")).Text = Resources.Projects.LblProjet+ " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblResponseTypeLabel")).Text = Resources.Projects.LblResponseDataType+ " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblRequiredResponseLabel")).Text = Resources.Projects.LblRequiredResponseLabel+ " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblQuestionDisposition")).Text = Resources.Projects.LblQuestionDisposition + " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblCreatedBy")).Text = " " + Resources.Commun.LblCreatedBy + " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblCreatedDate")).Text = " " + Resources.Commun.LblAt + " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblModifiedBy")).Text = " " + Resources.Commun.LblModifiedBy + " : ";
            ((Anthem.Label)RadDockableObject1.FindControl("LblModifiedDate")).Text = " " + Resources.Commun.LblAt + " : ";

            LblTitleVisibility.Text = " "+Resources.Projects.LblTitleVisibility + " : ";
            RbtReturnToLigne.Items[0].Text = Resources.Projects.LblInLigne;
            RbtReturnToLigne.Items[1].Text = Resources.Projects.LblReturnToLigne;
        }

        /// <summary>
        /// Turns the radio selections into display flags written directly on the session question,
        /// so they persist between requests. It then passes the question as a one-element list to
        /// Area1 in the first dockable object and asks it to rebuild its question list.
        /// </summary>
        private void BindData()
        {
            List<Question> lQuestion = new List<Question>();

            // Type "5" with disposition "1" takes its return-to-line flag from RbtReturnToLigne.
            // Any other type "5" or "8" question takes an orientation, vertical unless "1" is
            // chosen; for example, type "8" with orientation "1" is laid out horizontally. All
            // other types take the return-to-line flag.
            if (QuestionData.ResponseTypeCode == "5" || QuestionData.ResponseTypeCode == "8")
            {
                if (QuestionData.ResponseTypeCode == "5" && QuestionData.QuestionDispositionCode == "1")
                {
                    // Returning choices to a new line is the default; only an explicit "0" turns
                    // it off, so an empty selection keeps it on.
                    QuestionData.P_ReturnChoiceToLigne = true;

                    if(RbtReturnToLigne.SelectedValue == "0")
                        QuestionData.P_ReturnChoiceToLigne = false;
                }
                else
                {
                    QuestionData.P_OrientationCode = Question.EnumExtendRepeatDirection.Vertical;
                    if(RbtOrientation.SelectedValue == "1")
                        QuestionData.P_OrientationCode = Question.EnumExtendRepeatDirection.Horizontal;
                }
            }
            else
            {
                QuestionData.P_ReturnChoiceToLigne = true;
                if (RbtReturnToLigne.SelectedValue == "0")
                    QuestionData.P_ReturnChoiceToLigne = false;
            }

            // The question title is shown unless "0" is selected, so an empty selection also shows
            // it.
            QuestionData.P_ViewQuestionLabel = true;
            if(RbtTitleVisibility.SelectedValue == "0")
                QuestionData.P_ViewQuestionLabel = false;

            lQuestion.Add(QuestionData);
            // Area1 must be present and of the compiled area control type, otherwise FindControl
            // returns null or the cast throws.
            ASP.modules_projects_controls_questionlibrary_area_ascx lArea = (ASP.modules_projects_controls_questionlibrary_area_ascx)RadDockableObject0.FindControl("Area1");
            lArea.AreaData = lQuestion;
            lArea.SetQuestionList();
        }

        protected void RbtTitleVisibility_SelectedIndexChanged(object sender, EventArgs e)
        {
            BindData();
        }

        protected void RbtOrientation_SelectedIndexChanged(object sender, EventArgs e)
        {
            BindData();
        }

        /// <summary>
        /// Value "0" shows the detail panel and hides the dependency panel; any other value does
        /// the reverse. Only panel visibility changes here, so there is no rebind.
        /// </summary>
        protected void RbtnViewDetail_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (RbtnViewDetail.SelectedValue == "0")
            {
                ((Anthem.Panel)RadDockableObject1.FindControl("PnlQuestionDeatil")).Visible = true;
                ((Anthem.Panel)RadDockableObject1.FindControl("PnlDep")).Visible = false;
            }
            else
            {
                ((Anthem.Panel)RadDockableObject1.FindControl("PnlQuestionDeatil")).Visible = false;
                ((Anthem.Panel)RadDockableObject1.FindControl("PnlDep")).Visible = true;
            }
        }

        protected void RbtReturnToLigne_SelectedIndexChanged(object sender, EventArgs e)
        {
            BindData();
        }

        #region Control

        /// <summary>
        /// Return the profile of the connected user.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)Context.Profile;
            }
        }

        /// <summary>
        /// Return the asp global_asax for the connected user.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Never returns null: when the session entry is missing, a new empty Question is stored
        /// and returned. Assigning null therefore yields a fresh empty question on the next read.
        /// </summary>
        public Question QuestionData
        {
            get
            {
                if (Session["QuestionData"] != null)
                {
                    return (Question)Session["QuestionData"];
                }
                else
                {
                    Session["QuestionData"] = new Question();
                    return (Question)Session["QuestionData"];
                }
            }
            set
            {
                Session["QuestionData"] = value;
            }
        }
        /// <summary>
        /// Store the current question code.
        /// </summary>
        public string QuestionCode
        {
            // Returns an empty string rather than null when nothing is stored, so callers get a
            // code string in every case.
            get
            {
                if (Session["D_QuestionCode"] != null)
                {
                    return Session["D_QuestionCode"].ToString();
                }
                else return "";
            }
            set
            {
                Session["D_QuestionCode"] = value;
            }
        }
        #endregion
    }
}
