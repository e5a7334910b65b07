/*
 * Holds one action of a project as plain data: its codes and labels, its order, timing, roles,
 * form and audit fields, together with the column and direction used to sort lists of actions.
 * Every property only reads or writes its own field, with no checks or conversions, so any value,
 * null included, is accepted. Only the two sort fields start with values; all other fields keep
 * the language defaults until set.
 */
using System;

namespace Objects.Projects
{
    public class ActionBelvonia
    {
        #region Attributs
        /// <summary>
        /// Defaults to false, since the constructor sets nothing.
        /// </summary>
        private bool _flag;
        private string _projectCode;
        private string _actionCode;
        private string _actionLabel;
        /// <summary>
        /// Integer position of the action; it starts at 0 when not set.
        /// </summary>
        private int _sequenceAction;
        private string _comment;
        private string _formCode;
        private string _formLabel;
        private string _timingModeCode;
        private string _timingModeLabel;
        /// <summary>
        /// Stored as an int despite the Code suffix, unlike the string code fields around it, and
        /// starts at 0.
        /// </summary>
        private int _timingDeadLineCode;
        private string _roleSourceCode;
        private string _roleSourceLabel;
        private string _roleDestinationCode;
        private string _roleDestinationLabel;
        private string _generationTypeCode;
        private string _timingFrequencyCode;
        private string _timingFrequencyLabel;
        /// <summary>
        /// Kept as a code and label pair like the other flag, role and timing fields.
        /// </summary>
        private string _echantillonFlagCode;
        private string _echantillonFlagLabel;
        private string _activityFlagCode;
        private string _activityFlagLabel;
        private string _createdBy;
        /// <summary>
        /// Unset dates stay DateTime.MinValue, because DateTime is a value type and cannot be null.
        /// </summary>
        private DateTime _createdDate;
        private string _modifiedBy;
        private DateTime _modifiedDate;
        private DateTime _lastUpdate;
        /// <summary>
        /// Public field with a default of "Ascending"; it can be changed through SortDirection or
        /// directly, and both routes see the same value.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Sort key defaults to "TimingModeCode", matching the name of a property of this class.
        /// </summary>
        private string _sortColumn = "TimingModeCode";
     
        #endregion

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
        public string TimingFrequencyCode
        {
            get { return _timingFrequencyCode; }
            set { _timingFrequencyCode = value; }
        }
        public string TimingFrequencyLabel
        {
            get { return _timingFrequencyLabel; }
            set { _timingFrequencyLabel = value; }
        }
        public string EchantillonFlagCode
        {
            get { return _echantillonFlagCode; }
            set { _echantillonFlagCode = value; }
        }
        public string EchantillonFlagLabel
        {
            get { return _echantillonFlagLabel; }
            set { _echantillonFlagLabel = value; }
        }
        public string ActivityFlagCode
        {
            get { return _activityFlagCode; }
            set { _activityFlagCode = value; }
        }
        public string ActivityFlagLabel
        {
            get { return _activityFlagLabel; }
            set { _activityFlagLabel = value; }
        }
        public int SequenceAction
        {
            get { return _sequenceAction; }
            set { _sequenceAction = value; }
        }

        public string Comment
        {
            get { return _comment; }
            set { _comment = value; }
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

        /// <summary>
        /// Paired with TimingModeLabel; setting one never updates the other.
        /// </summary>
        public string TimingModeCode
        {
            get { return _timingModeCode; }
            set { _timingModeCode = value; }
        }

        public string TimingModeLabel
        {
            get { return _timingModeLabel; }
            set { _timingModeLabel = value; }
        }

        /// <summary>
        /// Reads and writes the int field directly, so callers must convert any text code
        /// themselves.
        /// </summary>
        public int TimingDeadLineCode
        {
            get { return _timingDeadLineCode; }
            set { _timingDeadLineCode = value; }
        }

        public string RoleSourceCode
        {
            get { return _roleSourceCode; }
            set { _roleSourceCode = value; }
        }

        public string RoleSourceLabel
        {
            get { return _roleSourceLabel; }
            set { _roleSourceLabel = value; }
        }

        public string RoleDestinationCode
        {
            get { return _roleDestinationCode; }
            set { _roleDestinationCode = value; }
        }

        public string RoleDestinationLabel
        {
            get { return _roleDestinationLabel; }
            set { _roleDestinationLabel = value; }
        }

        public string GenerationTypeCode
        {
            get { return _generationTypeCode; }
            set { _generationTypeCode = value; }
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

        /// <summary>
        /// Kept apart from ModifiedDate; this class never sets either one.
        /// </summary>
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }

        /// <summary>
        /// Returns the public _sortDirection field, so its value may have been set without going
        /// through this setter.
        /// </summary>
        public string SortDirection
        {
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }

        /// <summary>
        /// Free text with no check that it names a real property.
        /// </summary>
        public string SortColumn
        {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }


        #endregion
        #region Constructor

        /// <summary>
        /// Sets nothing, so all string fields begin null except the two sort settings.
        /// </summary>
        public ActionBelvonia()
        {
            
        }

        #endregion
    }
}
