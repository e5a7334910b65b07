/*
 * Carries one actor's link to a project: project code and title, actor code and name, role,
 * function, speciality, type and sector labels, address and phone, audit names and dates, and the
 * preferred sort column and direction. Properties store and return their fields with no checks.
 * ProjectActorCollection in ProjectManagement.cs compares these records by most of these
 * properties, named as text.
 */
using System;

namespace Objects.Projects
{
    //Begin
	///<summary>
	///ProjectActor Class : Management of data associated with the actors and projects
	///
	///</summary>
    public class ProjectActor
    {
        #region Global declaration

        #region Members

        private Boolean _flag;
        private string _projectCode;
        private string _projectTitle;
        private string _actor;
        private string _actorName;
        private string _role;
        private string _roleLabel;
        private string _address;
        private string _phone;
        private string _functionLabel;
        private string _specialityLabel;
        private string _actorTypeLabel;
        private string _geographicalSectorLabel;
        private string _structCode;
        /// <summary>
        /// The date fields hold DateTime.MinValue until assigned, so ProjectActorCollection
        /// compares such unset dates as equal to each other and earlier than any later date.
        /// </summary>
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;
        /// <summary>
        /// Public, so it can be set directly or through SortDirection, both reaching the same
        /// storage. ProjectActorCollection takes its ascending branch only when its direction text
        /// equals "Ascending" exactly, so a value passed on from here sorts descending when it is
        /// anything else, null and "ascending" included.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// The default column "ActorName" is one of ProjectActorCollection's case labels.
        /// ProjectTitle and StructCode have no case there, so naming either as the column makes
        /// every pair compare as 0.
        /// </summary>
        private string _sortColumn = "ActorName";
        #endregion
        #endregion
        #region Constructor
        /// <summary>
        /// Field initialisers still run, so a new instance sorts by ActorName ascending while all
        /// strings are null.
        /// </summary>
        public ProjectActor()
        {

        }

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

        public string ProjectTitle
        {
            get { return _projectTitle; }
            set { _projectTitle = value; }
        }

        public string Actor
        {
            get { return _actor; }
            set { _actor = value; }
        }

        public string ActorName
        {
            get { return _actorName; }
            set { _actorName = value; }
        }

        public string Role
        {
            get { return _role; }
            set { _role = value; }
        }

        public string RoleLabel
        {
            get { return _roleLabel; }
            set { _roleLabel = value; }
        }

        public string StructCode
        {
            get { return _structCode; }
            set { _structCode = value; }
        }

        public string ActorTypeLabel
        {
            get { return _actorTypeLabel; }
            set { _actorTypeLabel = value; }
        }

        public string Address
        {
            get { return _address; }
            set { _address = value; }
        }

        public string Phone
        {
            get { return _phone; }
            set { _phone = value; }
        }

        public string FunctionLabel
        {
            get { return _functionLabel; }
            set { _functionLabel = value; }
        }

        public string SpecialityLabel
        {
            get { return _specialityLabel; }
            set { _specialityLabel = value; }
        }

        public string GeographicalSectorLabel
        {
            get { return _geographicalSectorLabel; }
            set { _geographicalSectorLabel = value; }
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
        #endregion
    }//End of class ProjectActor
}//End of namespace Objects.Projects
