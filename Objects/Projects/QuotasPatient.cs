/*
 * Holds one quota row tying a project and a patient to a doctor (DoctorKey, DoctorName) and a form
 * (FormCode, FormLabel). It also carries an offered quantity, a quota date, a comment, an
 * IsOutVisiteFlag with its code and label, audit fields, and sort settings that default to
 * ascending on DoctorName. Several values come in pairs of a raw value and display text. Only
 * QuotasDateLabel is computed; the other labels are stored as set and never follow their raw
 * values.
 */
#region

using System;

#endregion

namespace Objects.Projects
{
    public class QuotasPatient
    {
        public string SortDirection
        {
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }

        public string SortColumn
        {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }

        /// <summary>
        /// Public field behind SortDirection; holds direction text, default "Ascending".
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Default column, the name of the DoctorName property.
        /// </summary>
        private string _sortColumn = "DoctorName";

        private bool _flag;
        private string _projectCode;
        private string _patientCode;
        private string _doctorKey;
        private string _doctorName;
        private string _formCode;
        private string _formLabel;
        /// <summary>
        /// Stored as a double, so fractional quantities such as 2.5 are kept. OfferedQuantityLabel
        /// is set on its own and does not follow this value.
        /// </summary>
        private double _offeredQuantity;
        private string _offeredQuantityLabel;
        private DateTime _quotasDate;
        private string _comment;
        private bool _isOutVisiteFlag;
        private string _isOutVisiteFlagCode;
        private string _isOutVisiteFlagLabel;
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

        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }

        public string PatientCode
        {
            get { return _patientCode; }
            set { _patientCode = value; }
        }

        public string DoctorKey
        {
            get { return _doctorKey; }
            set { _doctorKey = value; }
        }

        public string DoctorName
        {
            get { return _doctorName; }
            set { _doctorName = value; }
        }

        public string FormCode
        {
            get { return _formCode; }
            set { _formCode = value; }
        }

        public string FormLabel
        {
            get { return _formLabel; }
            set { _formLabel = value; }
        }

        public double OfferedQuantity
        {
            get { return _offeredQuantity; }
            set { _offeredQuantity = value; }
        }

        public string OfferedQuantityLabel
        {
            get { return _offeredQuantityLabel; }
            set { _offeredQuantityLabel = value; }
        }

        public DateTime QuotasDate
        {
            get { return _quotasDate; }
            set { _quotasDate = value; }
        }

        /// <summary>
        /// Computed on every read from _quotasDate using the current culture's short date pattern,
        /// with no time part. An unset date is DateTime.MinValue, shown as "1/1/0001" under en-US.
        /// </summary>
        public string QuotasDateLabel => _quotasDate.ToShortDateString();

        /// <summary>
        /// Free text; null when never set.
        /// </summary>
        public string Comment
        {
            get { return _comment; }
            set { _comment = value; }
        }

        /// <summary>
        /// IsOutVisiteFlagCode and IsOutVisiteFlagLabel are separate fields, so setting this flag
        /// leaves them as they were.
        /// </summary>
        public bool IsOutVisiteFlag
        {
            get { return _isOutVisiteFlag; }
            set { _isOutVisiteFlag = value; }
        }

        public string IsOutVisiteFlagCode
        {
            get { return _isOutVisiteFlagCode; }
            set { _isOutVisiteFlagCode = value; }
        }

        public string IsOutVisiteFlagLabel
        {
            get { return _isOutVisiteFlagLabel; }
            set { _isOutVisiteFlagLabel = value; }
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

        /// <summary>
        /// Like the other dates, DateTime.MinValue until set.
        /// </summary>
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
    }
}
