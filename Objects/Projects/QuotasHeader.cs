/*
 * Holds one quota line for a project, theme and intervening party, with four stored quantities,
 * one derived quantity and audit fields. Properties store and return their fields unchanged,
 * except DisponibleQuantity, which is computed on each read. The object also carries its own sort
 * column and direction text, which start as InterveningName and Ascending.
 */
using System;

namespace Objects.Projects
{
    public class QuotasHeader
    {
        #region Enclosed variables

        private bool _flag;
        private string _theme;
        private string _projectCode;
        private string _interveningKey;
        private string _interveningName;
        /// <summary>
        /// The int quantities start at 0, so a fresh object reports a DisponibleQuantity of 0.
        /// </summary>
        private int _livredQuantity;
        private int _offeredQuantity;
        private int _neededQuantity;
        private int _neededNearQuantity;
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;
        /// <summary>
        /// Public, like its SortDirection property, so the field and the property read and write
        /// the same text.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Starts as "InterveningName", the name of a property of this class, so a fresh object
        /// already has a sort column without any setter call.
        /// </summary>
        private string _sortColumn = "InterveningName";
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
        #endregion Enclosed variables

        #region Properties


        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        public string Theme
        {
            get { return _theme; }
            set { _theme = value; }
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
        public int LivredQuantity
        {
            get { return _livredQuantity; }
            set { _livredQuantity = value; }
        }
        public int OfferedQuantity
        {
            get { return _offeredQuantity; }
            set { _offeredQuantity = value; }
        }
       public int DisponibleQuantity
        {
           // Not stored: LivredQuantity minus OfferedQuantity at each read, with no lower bound,
           // e.g. 10 and 12 give -2. It has no setter, so change either source quantity instead.
           get { return _livredQuantity - _offeredQuantity; }
        }
       /// <summary>
       /// Stored as given and never compared with DisponibleQuantity here.
       /// </summary>
       public int NeededQuantity
        {
            get { return _neededQuantity; }
            set { _neededQuantity = value; }
        }
          public int NeededNearQuantity
        {
            get { return _neededNearQuantity; }
            set { _neededNearQuantity = value; }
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
