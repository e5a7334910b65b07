/*
 * Plain data holder that pairs a project with an intervening party and a helper, each given by a
 * key and a display name, plus a flag and audit stamps. Every property is a pass-through with no
 * checks. Names are not looked up from keys here, so callers must set both.
 */
using System;

namespace Objects.Projects
{
    /// <summary>
    /// Summary description for ProjectHelper
    /// </summary>
    public class ProjectHelper
    {
        /// <summary>
        /// Text fields start null and dates start at DateTime.MinValue until a caller sets them;
        /// the parameterless constructor assigns nothing.
        /// </summary>
        private bool _flag;
        private string _projectCode;
        /// <summary>
        /// Each key and its name are separate fields; changing a key leaves the stored name as it
        /// was.
        /// </summary>
        private string _interveningKey;
        private string _interveningName;
        private string _helperKey;
        private string _helperName;
        
        /// <summary>
        /// None of the audit members are stamped by this class.
        /// </summary>
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;
               
        public ProjectHelper()
        {
           
        }
        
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

        public string InterveningKey
        {
            get { return _interveningKey; }
            set { _interveningKey = value; }
        }

        public string InterveningName
        {
            get { return _interveningName; }
            set { _interveningName = value; }
        }

        public string HelperKey
        {
            get { return _helperKey; }
            set { _helperKey = value; }
        }

        public string HelperName
        {
            get { return _helperName; }
            set { _helperName = value; }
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

}
