/*
 * Holds one batch report row as plain get and set properties over private fields, with no logic of
 * its own. Task type, project, plan, other and operation each come as a code paired with a label,
 * next to a LunchCode, a task code, a numeric ReturnCode and audit fields. Nothing is checked or
 * derived: each setter stores the value as given and each getter returns that field.
 */
namespace Objects.Interfaces
{
    public class ReportBatch
    {

        #region Enclosed variables

        /// <summary>
        /// A bool field, so it reads false until set.
        /// </summary>
        private bool _flag;
        /// <summary>
        /// The string fields stay null until assigned; no property supplies an empty-string
        /// default.
        /// </summary>
        private string _lunchCode;
        private string _taskCode;
        private string _taskTypeCode;
        private string _taskTypeLabel;
        private string _projectCode;
        private string _projectLabel;
        private string _planCode;
        private string _planLabel;
        private string _otherCode;
        private string _otherLabel;
        private string _operationCode;
        private string _operationLabel;
       
         /// <summary>
         /// Starts at 0 when never assigned, which reads the same as a stored 0.
         /// </summary>
         private int _returnCode;
         /// <summary>
         /// DateTime is a value type, so the three date fields read as DateTime.MinValue until
         /// assigned, never null.
         /// </summary>
         private System.DateTime _createdDate;
        private string _createdBy;
        private System.DateTime _modifiedDate;
        private string _modifiedBy;
        private System.DateTime _lastUpdate;
        #endregion Enclosed variables

        #region Properties

        /// <summary>
        /// Each property reads and writes only its own field, so setting a code never updates its
        /// matching label.
        /// </summary>
        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        public string LunchCode
        {
            get { return _lunchCode; }
            set { _lunchCode = value; }
        }
        public string TaskCode
        {
            get { return _taskCode; }
            set { _taskCode = value; }
        }
        public string TaskTypeCode
        {
            get { return _taskTypeCode; }
            set { _taskTypeCode = value; }
        }
        public string TaskTypeLabel
        {
            get { return _taskTypeLabel; }
            set { _taskTypeLabel = value; }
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
        public string PlanCode
        {
            get { return _planCode; }
            set { _planCode = value; }
        }
        public string PlanLabel
        {
            get { return _planLabel; }
            set { _planLabel = value; }
        }
        public string OtherCode
        {
            get { return _otherCode; }
            set { _otherCode = value; }
        }
        public string OtherLabel
        {
            get { return _otherLabel; }
            set { _otherLabel = value; }
        }
        public string OperationCode
        {
            get { return _operationCode; }
            set { _operationCode = value; }
        }
        public string OperationLabel
        {
            get { return _operationLabel; }
            set { _operationLabel = value; }
        }
       
        /// <summary>
        /// Holds whatever int is assigned; no range is enforced.
        /// </summary>
        public int ReturnCode
        {
            get { return _returnCode; }
            set { _returnCode = value; }
        }
        public System.DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }
        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }
        public System.DateTime ModifiedDate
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
        /// Kept apart from ModifiedDate; setting one leaves the other unchanged.
        /// </summary>
        public System.DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }



        #endregion Properties

    }
}
