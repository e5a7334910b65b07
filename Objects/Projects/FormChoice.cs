/*
 * Holds one form choice record as plain properties over private fields, with no logic beyond
 * storing and returning values. Its fields hold text codes, several code/label pairs, two integer
 * sequence values, two flags, and audit names and dates.
 */
using System;
using System.Web.UI.WebControls;
namespace Objects.Projects
{
    #region FormChoice
    public class FormChoice
    {
        private bool _flag;
        /// <summary>
        /// Kept independently of PrecisionFlagCode, PrecisionFlagLabel and PrecisionLabel. Setting
        /// one never changes the others, so callers must keep them consistent.
        /// </summary>
        private bool _precision;
        private string _projectCode;
        private string _planCode;
        private string _formCode;
        /// <summary>
        /// Defaults to 0 until set and accepts any int, negative values included; nothing here
        /// checks ordering or uniqueness.
        /// </summary>
        private int _sequenceArea;
        private string _questionCode;
        private string _choiceCode;
        private string _choiceLabel;
        /// <summary>
        /// Code and label are separate fields with no lookup between them. Changing the code leaves
        /// the old label in place until the label is set too.
        /// </summary>
        private string _precisionFlagCode;
        private string _precisionFlagLabel;
        private string _precisionLabel;
        /// <summary>
        /// Same code/label arrangement as the precision flag, and both start as null.
        /// </summary>
        private string _ignoreNexQuestionCode;
        private string _ignoreNexQuestionLabel;
        /// <summary>
        /// Like SequenceArea, an unchecked int that defaults to 0.
        /// </summary>
        private int _sequenceChoice;
        /// <summary>
        /// Audit values are plain properties. Nothing in this class fills in CreatedDate,
        /// ModifiedDate or LastUpdate, so an unset date reads as DateTime.MinValue.
        /// </summary>
        private string _createdBy;
        private DateTime _createdDate; 
        private string _modifiedBy;
        private DateTime _modifiedDate;
        private DateTime _lastUpdate;

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        public bool Precision
        {
            get { return _precision; }
            set { _precision = value; }
        }
        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }
        public string PlanCode
        {
            get { return _planCode; }
            set { _planCode = value; }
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
        public string QuestionCode
        {
            get { return _questionCode; }
            set { _questionCode = value; }
        }
        public string ChoiceCode
        {
            get { return _choiceCode; }
            set { _choiceCode = value; }
        }
        public string ChoiceLabel
        {
            get { return _choiceLabel; }
            set { _choiceLabel = value; }
        }
        public string PrecisionFlagCode
        {
            get { return _precisionFlagCode; }
            set { _precisionFlagCode = value; }
        }
   
        public string PrecisionFlagLabel
        {
            get { return _precisionFlagLabel; }
            set { _precisionFlagLabel = value; }
        }
        public string PrecisionLabel
        {
            get { return _precisionLabel; }
            set { _precisionLabel = value; }
        }

        public string IgnoreNexQuestionCode
        {
            get { return _ignoreNexQuestionCode; }
            set { _ignoreNexQuestionCode = value; }
        }
        public string IgnoreNexQuestionLabel
        {
            get { return _ignoreNexQuestionLabel; }
            set { _ignoreNexQuestionLabel = value; }
        }

        public int SequenceChoice
        {
            get { return _sequenceChoice; }
            set { _sequenceChoice = value; }
        }

        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }
        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }
        public string ModifiedBy
        {
            get { return _modifiedBy; }
            set { _modifiedBy = value; }
        }
        public DateTime ModifiedDate
        {
            get { return _modifiedDate; }
            set { _modifiedDate = value; }
        }
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
    }
    #endregion
}
