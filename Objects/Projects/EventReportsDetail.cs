/*
 * Holds one row of report detail data as plain get/set properties over private fields. Two extra
 * read-only properties turn the begin and end dates into display text. Nothing is validated or
 * computed on assignment: strings start as null, the flag as false and each date as
 * DateTime.MinValue until set.
 */
using System;
using System.Web.UI.WebControls;
namespace Objects.Projects
{
    #region EventReportsDetail
    public class EventReportsDetail
    {
        private bool _flag;
        private string _theme;
        private string _projectCode;
        private string _reportCode;
        private string _patientCode;
        private string _keyWord;
        private string _fieldCode;
        private string _fieldLabel;
        /// <summary>
        /// BeginDate and EndDate are independent, and nothing here checks that the begin date is
        /// not after the end date.
        /// </summary>
        private DateTime _beginDate;
        private DateTime _endDate;
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;
        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        public string Theme
        {
            get { return _theme; }
            set { _theme = value; }
        }
        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }
        public string ReportCode
        {
            get { return _reportCode; }
            set { _reportCode = value; }
        }
        public string PatientCode
        {
            get { return _patientCode; }
            set { _patientCode = value; }
        }
        public string KeyWord
        {
            get { return _keyWord; }
            set { _keyWord = value; }
        }
        public string FieldCode
        {
            get { return _fieldCode; }
            set { _fieldCode = value; }
        }
        public string FieldLabel
        {
            get { return _fieldLabel; }
            set { _fieldLabel = value; }
        }
        public DateTime BeginDate
        {
            get { return _beginDate; }
            set { _beginDate = value; }
        }
        /// <summary>
        /// Has no setter and is recomputed from the begin date on each read, so it always follows
        /// BeginDate. ToShortDateString uses the current thread culture, so the same date can read
        /// differently under different cultures.
        /// </summary>
        public string BeginDateLabel
        {
            get { return _beginDate.ToShortDateString(); }
        }
        public DateTime EndDate
        {
            get { return _endDate; }
            set { _endDate = value; }
        }
        /// <summary>
        /// Works like BeginDateLabel, for the end date. An end date never set formats as the short
        /// date of DateTime.MinValue, not as empty text.
        /// </summary>
        public string EndDateLabel
        {
            get { return _endDate.ToShortDateString(); }
        }
        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }
        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }
        public DateTime ModifiedDate
        {
            get { return _modifiedDate; }
            set { _modifiedDate = value; }
        }
        public string ModifiedBy
        {
            get { return _modifiedBy; }
            set { _modifiedBy = value; }
        }
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
    }
    #endregion

}
