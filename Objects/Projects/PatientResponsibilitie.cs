/*
 * Holds one patient responsibility record for a project: patient and project codes, the doctor,
 * educator, coordinator and structure with a key and a name each, a geographical sector, and the
 * period it covers. Most properties store and return a private field unchanged. A few read-only
 * ones derive values on each read: ActivityFlag from ActivityFlagCode, the two date labels from
 * the stored dates, and NowDate from the current clock. The Tmp label texts are stored separately
 * from those derived labels.
 */
using System;

namespace Objects.Projects
{
    public class PatientResponsibilitie
    {
         

        #region Enclosed variables

        private bool _flag;
        private string _projectCode;
        private string _patientCode;
        /// <summary>
        /// Like the other string fields, stays null until a setter runs.
        /// </summary>
        private string _responsibilitieKey;
        private string _activityFlagCode;
        private string _doctorKey;
        private string _doctorName;
        private string _educatorKey;
        private string _educatorName;
         private string _coordinatorKey;
        private string _coordinatorName;           
        private string _structCode;
         private string _structName;
        private string _geographicalSectorCode;
        private string _geographicalSectorLabel;
        /// <summary>
        /// DateTime fields cannot be null; an unset date holds DateTime.MinValue.
        /// </summary>
        private DateTime _beginDate;
        /// <summary>
        /// Only TmpBeginDateLabel reads or writes this field; BeginDateLabel ignores it.
        /// </summary>
        private string _beginDateLabel;
         private DateTime _endDate;
         private string _endDateLabel;
         private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;



        #endregion Enclosed variables

        #region Properties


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

        public string ResponsibilitieKey
        {
            get { return _responsibilitieKey; }
            set { _responsibilitieKey = value; }
        }

        public string ActivityFlagCode
        {
            get { return _activityFlagCode; }
            set { _activityFlagCode = value; }
        }

        /// <summary>
        /// True only for the exact text "1"; null, "0", " 1" or "01" all give false. It has no
        /// setter, so change ActivityFlagCode to alter it.
        /// </summary>
        public bool ActivityFlag
        {
            get { if(ActivityFlagCode == "1") return true; else return false; }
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

      
        public string StructCode
        {
            get { return _structCode; }
            set { _structCode = value; }
        }

        public string StructName
        {
            get { return _structName; }
            set { _structName = value; }
        }

       
        public DateTime BeginDate
        {
            get { return _beginDate; }
            set { _beginDate = value; }
        }
        /// <summary>
        /// Formats the stored begin date with the current culture's short date pattern on each
        /// read; an unset date formats DateTime.MinValue, e.g. 1/1/0001 under en-US.
        /// </summary>
        public string BeginDateLabel
        {
            get { return _beginDate.ToShortDateString(); }
        }
        /// <summary>
        /// Stores whatever text is assigned and is not kept in step with BeginDate or
        /// BeginDateLabel.
        /// </summary>
        public string TmpBeginDateLabel
        {
            get { return _beginDateLabel; }
            set { _beginDateLabel = value; }
        }

        public DateTime EndDate
        {
            get { return _endDate; }
            set { _endDate = value; }
        }
        /// <summary>
        /// Same derivation as BeginDateLabel, from the stored end date.
        /// </summary>
        public string EndDateLabel
        {
            get { return _endDate.ToShortDateString(); }
        }
        /// <summary>
        /// Like TmpBeginDateLabel, independent of EndDate.
        /// </summary>
        public string TmpEndDateLabel
        {
            get { return _endDateLabel; }
            set { _endDateLabel = value; }
        }

        /// <summary>
        /// Computed from DateTime.Now at each read, so two reads on either side of midnight return
        /// different dates.
        /// </summary>
        public string NowDate
        {
            get { return DateTime.Now.ToShortDateString(); }
        }

        public string GeographicalSectorCode
        {
            get { return _geographicalSectorCode; }
            set { _geographicalSectorCode = value; }
        }
        public string GeographicalSectorLabel
        {
            get { return _geographicalSectorLabel; }
            set { _geographicalSectorLabel = value; }
        }

          public string EducatorKey
        {
            get { return _educatorKey; }
            set { _educatorKey = value; }
        }

        public string EducatorName
        {
            get { return _educatorName; }
            set { _educatorName = value; }
        }

        public string CoordinatorKey
        {
            get { return _coordinatorKey; }
            set { _coordinatorKey = value; }
        }

        public string CoordinatorName
        {
            get { return _coordinatorName; }
            set { _coordinatorName = value; }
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

        #endregion Properties

     }
}
