/*
 * Holds one row of an event report: the patient and the doctor, the call, the event, the product
 * with its dates, a GraviteFlag, a status and a FicheType, each as a code beside its display
 * label, plus audit fields. Dates are kept as DateTime values and exposed again as read-only text
 * labels, formatted with the current culture's short date pattern. Rows sort by PatientCode
 * ascending by default. No member does more than store or format a value.
 */
using System;
using System.Linq;
using System.Web;

namespace Objects.Projects
{
    public class EventReport
    {
        #region SortOrder
        public string SortDirection
        {
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }
        #endregion

        #region SortExpression
        public string SortColumn
        {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }
        #endregion

        /// <summary>
        /// _sortDirection is public while _sortColumn is private, so the direction can be set
        /// either through SortDirection or on the field itself.
        /// </summary>
        public string _sortDirection = "Ascending";
        private string _sortColumn = "PatientCode";

        public EventReport()
        { }

        private Boolean _flag;
        public Boolean Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }

        private string _theme;
        public string Theme
        {
            get { return _theme; }
            set { _theme = value; }
        }

        private string _projectCode;
        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }

        private string _reportCode;
        public string ReportCode
        {
            get { return _reportCode; }
            set { _reportCode = value; }
        }


        private string _patientCode;
        public string PatientCode
        {
            get { return _patientCode; }
            set { _patientCode = value; }
        }

        private DateTime _birthDate;
        public DateTime BirthDate
        {
            get { return _birthDate; }
            set { _birthDate = value; }
        }

        /// <summary>
        /// Each code is stored beside its label with no link between them: changing a code does not
        /// update its label, so callers must set both.
        /// </summary>
        private string _sexCode;
        public string SexCode
        {
            get { return _sexCode; }
            set { _sexCode = value; }
        }

        private string _sexLabel;
        public string SexLabel
        {
            get { return _sexLabel; }
            set { _sexLabel = value; }
        }

        private string _relatedEffectCode;
        public string RelatedEffectCode
        {
            get { return _relatedEffectCode; }
            set { _relatedEffectCode = value; }
        }

        private string _relatedEffectLabel;
        public string RelatedEffectLabel
        {
            get { return _relatedEffectLabel; }
            set { _relatedEffectLabel = value; }
        }

        private string _doctorCode;
        public string DoctorCode
        {
            get { return _doctorCode; }
            set { _doctorCode = value; }
        }

        private string _doctorName;
        public string DoctorName
        {
            get { return _doctorName; }
            set { _doctorName = value; }
        }

        private DateTime _callDate;
        public DateTime CallDate
        {
            get { return _callDate; }
            set { _callDate = value; }
        }
        /// <summary>
        /// Formats CallDate with the current culture's short date pattern each time it is read; an
        /// unset CallDate shows DateTime.MinValue, the first day of year 1.
        /// </summary>
        public string CallDateLabel
        {
            get { return _callDate.ToShortDateString(); }
        }
        /// <summary>
        /// This is separate stored text that is not derived from CallDate: setting CallDate leaves
        /// CallDateFilterLabel unchanged, so the two can disagree.
        /// </summary>
        private string _callDateLabel;
        public string CallDateFilterLabel
        {
            get { return _callDateLabel; }
            set { _callDateLabel = value; }
        }

        private string _eventCode;
        public string EventCode
        {
            get { return _eventCode; }
            set { _eventCode = value; }
        }

        private string _eventLabel;
        public string EventLabel
        {
            get { return _eventLabel; }
            set { _eventLabel = value; }
        }

        private string _description;
        public string Description
        {
            get { return _description; }
            set { _description = value; }
        }

        /// <summary>
        /// EventBeginDate and EventEndDate are independent; nothing here checks that the end falls
        /// after the begin.
        /// </summary>
        private DateTime _eventBeginDate;
        public DateTime EventBeginDate
        {
            get { return _eventBeginDate; }
            set { _eventBeginDate = value; }
        }
        public string EventBeginDatelabel
        {
            get { return _eventBeginDate.ToShortDateString(); }
        }

        private DateTime _eventEndDate;
        public DateTime EventEndDate
        {
            get { return _eventEndDate; }
            set { _eventEndDate = value; }
        }
        /// <summary>
        /// Returns an empty string whenever the formatted end date contains the text "2040", so an
        /// end date in that year prints as blank and any other date prints as its short date. The
        /// test runs on the culture-formatted text, not on the Year property.
        /// </summary>
        public string EventEndDateLabel
        {
            get
            {
                if (EventEndDate.ToShortDateString().Contains("2040"))
                {
                    return "";
                }
                else
                {
                    return EventEndDate.ToShortDateString();
                }
            }
        }

        private string _productCode;
        public string ProductCode
        {
            get { return _productCode; }
            set { _productCode = value; }
        }

        private string _productLabel;
        public string ProductLabel
        {
            get { return _productLabel; }
            set { _productLabel = value; }
        }

        private DateTime _productBeginDate;
        public DateTime ProductBeginDate
        {
            get { return _productBeginDate; }
            set { _productBeginDate = value; }
        }
        public string ProductBeginDateLabel
        {
            get { return _productBeginDate.ToShortDateString(); }
        }

        private DateTime _productEndDate;
        public DateTime ProductEndDate
        {
            get { return _productEndDate; }
            set { _productEndDate = value; }
        }
        /// <summary>
        /// Unlike EventEndDateLabel, the call, begin and product date labels have no blank case, so
        /// an end date in 2040 is printed here.
        /// </summary>
        public string ProductEndDateLabel
        {
            get { return _productEndDate.ToShortDateString(); }
        }

        private string _graviteFlagCode;
        public string GraviteFlagCode
        {
            get { return _graviteFlagCode; }
            set { _graviteFlagCode = value; }
        }

        private string _graviteFlagLabel;
        public string GraviteFlagLabel
        {
            get { return _graviteFlagLabel; }
            set { _graviteFlagLabel = value; }
        }

        private string _statusCode;
        public string StatusCode
        {
            get { return _statusCode; }
            set { _statusCode = value; }
        }

        private string _statusLabel;
        public string StatusLabel
        {
            get { return _statusLabel; }
            set { _statusLabel = value; }
        }

        private string _ficheTypeCode;
        public string FicheTypeCode
        {
            get { return _ficheTypeCode; }
            set { _ficheTypeCode = value; }
        }

        private string _ficheTypeLabel;
        public string FicheTypeLabel
        {
            get { return _ficheTypeLabel; }
            set { _ficheTypeLabel = value; }
        }

        /// <summary>
        /// The audit fields are plain values that nothing in this class fills, so they stay at
        /// DateTime.MinValue or null until a caller sets them.
        /// </summary>
        private DateTime _createdDate;
        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }

        private string _createdBy;
        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }

        private DateTime _modifiedDate;
        public DateTime ModifiedDate
        {
            get { return _modifiedDate; }
            set { _modifiedDate = value; }
        }

        private string _modifiedBy;
        public string ModifiedBy
        {
            get { return _modifiedBy; }
            set { _modifiedBy = value; }
        }

        private DateTime _lastUpdate;
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
    }
}
