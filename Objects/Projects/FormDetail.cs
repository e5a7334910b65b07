/*
 * Extends a question with its placement in a form: form code, area and question sequence numbers,
 * orientation, visibility codes and labels, and display values. Saving and deleting go through the
 * project provider's singleton instance. Deletion is keyed by project, form, area sequence and
 * question code. Two private methods assemble an SQL column list and matching quoted values in the
 * same style as the question and form data detail classes.
 */
namespace Objects.Projects
{
    #region

    using System;
    using System.Data.SqlClient;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;

    #endregion

    /// <summary>
    /// The base is a question that derives from List&lt;FormDataChoice&gt;, so a form detail also
    /// carries its choices, which subclasses index directly.
    /// </summary>
    [Serializable]
    public class FormDetail : Question
    {
        private string _formCode;

        private int _sequenceArea;

        private int _sequenceQuestion;

        private string _orientationCode;

        private string _visibilityCode;

        private string _questionVisibilityCode;

        /// <summary>
        /// This is kept as a string rather than a DateTime and is handed to the provider in that
        /// form.
        /// </summary>
        private string _questionVisibilityDate;

        private string P_formDetailCssClass;

        private int P_formDetailId;


        private string _visibilityLabel;

        private string _orientationLabel;

        private string _questionVisibilityLabel;

        public FormDetail()
        {
        }

        public string FormCode
        {
            get { return _formCode; }

            set { _formCode = value; }
        }

        public int SequenceArea
        {
            get { return _sequenceArea; }

            set { _sequenceArea = value; }
        }

        public int SequenceQuestion
        {
            get { return _sequenceQuestion; }

            set { _sequenceQuestion = value; }
        }

        public string OrientationCode
        {
            get { return _orientationCode; }

            set { _orientationCode = value; }
        }

        public string VisibilityCode
        {
            get { return _visibilityCode; }

            set { _visibilityCode = value; }
        }

        public string QuestionVisibilityCode
        {
            get { return _questionVisibilityCode; }

            set { _questionVisibilityCode = value; }
        }

        public string QuestionVisibilityLabel
        {
            get { return _questionVisibilityLabel; }

            set { _questionVisibilityLabel = value; }
        }

        public string QuestionVisibilityDate
        {
            get { return _questionVisibilityDate; }

            set { _questionVisibilityDate = value; }
        }

        public string P_FormDetailCssClass
        {
            get { return P_formDetailCssClass; }

            set { P_formDetailCssClass = value; }
        }

        public int P_FormDetailId
        {
            get { return P_formDetailId; }

            set { P_formDetailId = value; }
        }


        public string VisibilityLabel
        {
            get { return _visibilityLabel; }

            set { _visibilityLabel = value; }
        }

        public string OrientationLabel
        {
            get { return _orientationLabel; }

            set { _orientationLabel = value; }
        }

        #region > Méthodes

        /// <summary>
        /// Returns fourteen values in the order of FormDetailGetRequestHeader's columns. Text goes
        /// through SqlEscape, and the two sequence ints are written inside quotes. The user name
        /// fills both author columns, and GetDate() fills the three date columns.
        /// </summary>
        private string FormDetailGetRequestData()
        {
            return "'" + SqlEscape(ProjectCode) + "'" +
                   ",'" + SqlEscape(FormCode) + "'" +
                   ",'" + SequenceArea + "'" +
                   ",'" + SqlEscape(QuestionCode) + "'" +
                   ",'" + SequenceQuestion + "'" +
                   ",'" + SqlEscape(OrientationCode) + "'" +
                   ",'" + SqlEscape(VisibilityCode) + "'" +
                   ",'" + SqlEscape(QuestionVisibilityCode) + "'" +
                   ",'" + SqlEscape(QuestionVisibilityDate) + "'" +
                   ",'" + SqlEscape(HttpContext.Current.User.Identity.Name) + "'" +
                   ",GetDate()" +
                   ",'" + SqlEscape(HttpContext.Current.User.Identity.Name) + "'" +
                   ",GetDate()" +
                   ",GetDate()";
        }

        private string FormDetailGetRequestHeader()
        {
            return
                " ProjectCode,FormCode,SequenceArea,QuestionCode,SequenceQuestion,OrientationCode,VisibilityCode,QuestionVisibilityCode,QuestionVisibilityDate" +
                ",CreatedBy,CreatedDate,ModifiedBy,ModifiedDate,LastUpdate ";
        }

        /// <summary>
        /// Passes the fields straight to the provider instead of building SQL text. DateTime.Now is
        /// read three times, so the three stamps can differ slightly. The user name comes from
        /// HttpContext.Current, so this needs a current request.
        /// </summary>
        public void FormDetailInsert()
        {
            Privetec.Providers.ProjectProvider.Instance.FormDetailsInsert("Insert", ProjectCode, FormCode, SequenceArea,QuestionCode,SequenceQuestion,OrientationCode,VisibilityCode,QuestionVisibilityCode,QuestionVisibilityDate,DateTime.Now,HttpContext.Current.User.Identity.Name,DateTime.Now,HttpContext.Current.User.Identity.Name,DateTime.Now);
        }

        public bool FormDetailExist()
        {
            return false;
        }

        /// <summary>
        /// Sends only the caller's mode and the four key values: project, form, area sequence and
        /// question code. No other field is passed.
        /// </summary>
        public void FormDetailDelete(string mode)
        {
            Privetec.Providers.ProjectProvider.Instance.FormDetailsDelete(mode, ProjectCode, FormCode, SequenceArea, QuestionCode);
        }

        #endregion
    }
}
