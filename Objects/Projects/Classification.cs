/*
 * Plain data holder for a project's two-level therapeutic classification, with a code and a label
 * for each level, plus a flag and creation and modification stamps. It has no behaviour beyond its
 * properties.
 */
using System;
using System.Data.SqlClient;
using System.Web;

namespace Objects.Projects
{
    /// <summary>
    /// Description résumée de Classification
    /// </summary>
    public class Classification
    {
        #region Declarations

        private bool _flag;
        private string _therapeuticClass1Code;
        private string _therapeuticClass1Label;
        private string _therapeuticClass2Code;
        private string _therapeuticClass2Label;
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;

        #endregion

        /// <summary>
        /// No field has an initializer, so the strings start as null and the dates as
        /// DateTime.MinValue until a caller sets them.
        /// </summary>
        public Classification()
		{
		}

        public bool Flag { get { return _flag; } set { _flag = value; } }
        public string TherapeuticClass1Code { get { return _therapeuticClass1Code; } set { _therapeuticClass1Code = value; } }
        public string TherapeuticClass1Label { get { return _therapeuticClass1Label; } set { _therapeuticClass1Label = value; } }
        public string TherapeuticClass2Code { get { return _therapeuticClass2Code; } set { _therapeuticClass2Code = value; } }
        public string TherapeuticClass2Label { get { return _therapeuticClass2Label; } set { _therapeuticClass2Label = value; } }
        public DateTime CreatedDate { get { return _createdDate; } set { _createdDate = value; } }
        public string CreatedBy { get { return _createdBy; } set { _createdBy = value; } }
        public DateTime ModifiedDate { get { return _modifiedDate; } set { _modifiedDate = value; } }
        public string ModifiedBy { get { return _modifiedBy; } set { _modifiedBy = value; } }
        public DateTime LastUpdate { get { return _lastUpdate; } set { _lastUpdate = value; } }
    }
}
