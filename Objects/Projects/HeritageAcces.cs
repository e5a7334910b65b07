/*
 * Holds one row pairing InterveningKey and InterveningName with AccesKey and AccesName, along with
 * audit names and dates, a Flag, and sort settings that default to ascending on InterveningName.
 * Every member is a plain get/set pair, so nothing ties one field to another.
 */
#region

using System;

#endregion

namespace Objects.Projects
{
    public class HeritageAcces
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
        /// Public field behind SortDirection, holding direction text such as "Ascending"; both the
        /// property and the field can change it.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Default column, the name of the InterveningName property.
        /// </summary>
        private string _sortColumn = "InterveningName";

        private bool _flag;
        private string _interveningKey;
        private string _interveningName;
        private string _accesKey;
        private string _accesName;
        private string _createdBy;
        /// <summary>
        /// Kept apart from CreatedDate; setting one never updates the other, so the caller fills
        /// both.
        /// </summary>
        private string _createdDateString;
        private DateTime _createdDate;
        private string _modifiedBy;
        private DateTime _modifiedDate;
        /// <summary>
        /// Unset dates stay at DateTime.MinValue.
        /// </summary>
        private DateTime _lastUpdate;

        /// <summary>
        /// A plain marker with no logic here; it is false on a new object.
        /// </summary>
        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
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

        public string AccesKey
        {
            get { return _accesKey; }
            set { _accesKey = value; }
        }

        public string AccesName
        {
            get { return _accesName; }
            set { _accesName = value; }
        }

        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }

        public string CreatedDateString
        {
            get { return _createdDateString; }
            set { _createdDateString = value; }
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

        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
    }
}
