/*
 * Holds one trace record as plain get/set properties: codes with matching labels for the trace
 * nature, type, project, form and action, plus a patient code, a value, a date label and
 * created/modified audit fields. It also carries a sort direction and a sort column as strings,
 * which no code in this class reads; it only stores them. No property validates or converts its
 * input, so whatever a caller assigns is returned unchanged.
 */
using System;

namespace Objects.Commun
{
    public class Trace
    {
        #region constructor
        /// <summary>
        /// Does nothing, so each field without an initializer starts at its type default: null for
        /// the strings, false for Flag and DateTime.MinValue for the dates.
        /// </summary>
        public Trace()
        {

        }
        #endregion
        #region public variables
        /// <summary>
        /// The default "Ascending" matches the text of SortDirection.Ascending.ToString(), the form
        /// SettingCollection.Compare checks its own direction against; there any other text sorts
        /// descending.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// The default column is the name of the TraceTypeLabel property held as a plain string, so
        /// renaming that property does not update this value.
        /// </summary>
        private string _sortColumn = "TraceTypeLabel";
        
        /// <summary>
        ///The sorting direction for this instance
        /// </summary>
        public string SortDirection 
        {
            // Reads and writes the same field that is also reachable directly as _sortDirection,
            // so both routes always see one value.
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }
        
        /// <summary>
        /// The sorting column for this instance
        /// </summary>
        public string SortColumn
        {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }
        #endregion
        #region private variables
        private bool _flag;
        private string _traceCode;
        private string _traceNatureCode;
        private string _traceNatureLabel;
        private string _traceTypeCode;
        private string _traceTypeLabel;
        private string _traceValue;
        private string _projectCode;
        private string _projectLabel;
        private string _patientCode;
        private string _formCode;
        private string _formLabel;
        private string _actionCode;
        private string _actionLabel;
        /// <summary>
        /// Kept as text, apart from the DateTime fields below; nothing in this class derives it
        /// from them or keeps the two in step.
        /// </summary>
        private string _traceDateLabel;
        /// <summary>
        /// DateTime is a value type, so an unset date reads as DateTime.MinValue rather than null;
        /// a caller needing "no date" must test for that value.
        /// </summary>
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;
        #endregion
        #region public properties
        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        
        public string TraceCode
        {
            get { return _traceCode; }
            set { _traceCode = value; }
        }
        
        public string TraceNatureCode
        {
            get { return _traceNatureCode; }
            set { _traceNatureCode = value; }
        }

        public string TraceNatureLabel
        {
            get { return _traceNatureLabel; }
            set { _traceNatureLabel = value; }
        }
        
        public string TraceTypeCode
        {
            get { return _traceTypeCode; }
            set { _traceTypeCode = value; }
        }
        
        public string TraceTypeLabel
        {
            get { return _traceTypeLabel; }
            set { _traceTypeLabel = value; }
        }
        
        public string TraceValue
        {
            get { return _traceValue; }
            set { _traceValue = value; }
        }
        
        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }
        
        public string ProjectLabel
        {
            get { return _projectLabel; }
            set { _projectLabel = value; }
        }
        
        public string PatientCode
        {
            get { return _patientCode; }
            set { _patientCode = value; }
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
        
        public string ActionCode
        {
            get { return _actionCode; }
            set { _actionCode = value; }
        }
        
        public string ActionLabel
        {
            get { return _actionLabel; }
            set { _actionLabel = value; }
        }
        
        public string TraceDateLabel
        {
            get { return _traceDateLabel; }
            set { _traceDateLabel = value; }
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
        /// Stored apart from ModifiedDate; setting either one leaves the other unchanged.
        /// </summary>
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }        
        #endregion
    }
}
