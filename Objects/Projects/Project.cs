/*
 * Plain data holder for one project: its product, manager, status, proportioning, timing and
 * format codes with their display labels, quantities, logo, launch date, audit stamps, and the
 * column and direction that a list of projects is sorted by. Each property reads and writes its
 * own field with no checks. Code and label pairs, the numeric and text forms of the quantities,
 * and LaunchDate with LaunchDateLabel stay consistent only if the code that fills them keeps them
 * so.
 */
using System;


namespace Objects.Projects
{
    /// <summary>
    /// Summary description for Project
    /// </summary>
    public class Project
    {
        /// <summary>
        /// Reference fields have no initializer, so a project built with the parameterless
        /// constructor returns null for every text property except SortDirection and SortColumn
        /// until it is filled.
        /// </summary>
        private bool _flag;
        private string _projectCode;
        private string _productCode;
        private string _productLabel;
        private string _projectLabel;
        private string _projectManagerCode;
        private string _projectManagerFullName;
        private string _statusCode;
        private string _statusLabel;
        private string _prescriptionInfo;
        private string _offeredData;
        private string _proportioningTypeCode;
        private string _proportioningTypeLabel;
        private string _timingFrequencyCode;
        private string _timingFrequencyLabel;
        /// <summary>
        /// MailAPHDeputy is held as plain text; nothing here checks its format.
        /// </summary>
        private string _mailAPHDeputy;

        /// <summary>
        /// Quantities start at 0. The String variants are separate fields that start null, so code
        /// that displays them cannot assume they mirror the integers.
        /// </summary>
        private int _givenQuantity;
        private int _offeredQuantity;
        private string _givenQuantityString;
        private string _offeredQuantityString; 
        /// <summary>
        /// Logo stores and returns the array reference itself, so a caller that changes the bytes
        /// also changes this project's logo.
        /// </summary>
        private byte[] _logo;
        /// <summary>
        /// LaunchDate stays at DateTime.MinValue until set, and LaunchDateLabel is not derived from
        /// it.
        /// </summary>
        private DateTime _launchDate;
        private string _launchDateLabel;

        /// <summary>
        /// Each unit and format code has a matching label field; setting one does not update the
        /// other.
        /// </summary>
        private string _proportioningUnitCode;
        private string _proportioningUnitLabel;
        private string _formatProductCode;
        private string _formatProductLabel;
        /// <summary>
        /// UnitCapacity starts at 0 and UnitCapacityLabel starts null; neither is computed from the
        /// other.
        /// </summary>
        private int _unitCapacity;
        private string _unitCapacityLabel;

        /// <summary>
        /// Audit dates start at DateTime.MinValue, and nothing in this class sets them.
        /// </summary>
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;

        /// <summary>
        /// Public, unlike _sortColumn, so it can be changed with or without SortDirection.
        /// </summary>
        public string _sortDirection = "Ascending"; //<-- propriété qui va servir pour le tri
        /// <summary>
        /// The default column is the name of the ProjectCode property.
        /// </summary>
        private string _sortColumn = "ProjectCode"; //<-- propriété qui va servir pour le tri

        public Project()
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

        public DateTime LaunchDate
        {
            get { return _launchDate; }
            set { _launchDate = value; }
        }

        public string LaunchDateLabel
        {
            get { return _launchDateLabel; }
            set { _launchDateLabel = value; }
        }

        public string ProductCode
        {
            get { return _productCode; }
            set { _productCode = value; }
        }
        public string ProductLabel
        {
            get { return _productLabel; }
            set { _productLabel = value; }
        }
        public string MailAPHDeputy
        {
            get { return _mailAPHDeputy; }
            set { _mailAPHDeputy = value; }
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
        public string ProjectLabel
        {
            get { return _projectLabel; }
            set { _projectLabel = value; }
        }

        public string ProjectManagerCode
        {
            get { return _projectManagerCode; }
            set { _projectManagerCode = value; }
        }
        public string ProjectManagerFullName
        {
            get { return _projectManagerFullName; }
            set { _projectManagerFullName = value; }
        }
        public string PrescriptionInfo
        {
            get { return _prescriptionInfo; }
            set { _prescriptionInfo = value; }
        }
        public string OfferedData
        {
            get { return _offeredData; }
            set { _offeredData = value; }
        }
        public string StatusCode
        {
            get { return _statusCode; }
            set { _statusCode = value; }
        }
        public string StatusLabel
        {
            get { return _statusLabel; }
            set { _statusLabel = value; }
        }
        public string ProportioningTypeCode
        {
            get { return _proportioningTypeCode; }
            set { _proportioningTypeCode = value; }
        }
        public string ProportioningTypeLabel
        {
            get{ return _proportioningTypeLabel;}
            set { _proportioningTypeLabel = value; }
        }
        public int GivenQuantity
        {
            get { return _givenQuantity; }
            set { _givenQuantity = value; }
        }
        public string OfferedQuantityString
        {
            get { return _offeredQuantityString; }
            set { _offeredQuantityString = value; }
        }
        public string GivenQuantityString
        {
            get { return _givenQuantityString; }
            set { _givenQuantityString = value; }
        }        
        public int OfferedQuantity
        {
            get { return _offeredQuantity; }
            set { _offeredQuantity = value; }
        }
        public byte[] Logo
        {
            get { return _logo; }
            set { _logo = value; }
        }
        public string ProportioningUnitCode
        {
            get { return _proportioningUnitCode; }
            set { _proportioningUnitCode = value; }
        }
        public string ProportioningUnitLabel
        {
            get { return _proportioningUnitLabel; }
            set { _proportioningUnitLabel = value; }
        }
        public string FormatProductCode
        {
            get { return _formatProductCode; }
            set { _formatProductCode = value; }
        }
        public string FormatProductLabel
        {
            get { return _formatProductLabel; }
            set { _formatProductLabel = value; }
        }
        public int UnitCapacity
        {
            get { return _unitCapacity; }
            set { _unitCapacity = value; }
        }
        public string UnitCapacityLabel
        {
            get { return _unitCapacityLabel; }
            set { _unitCapacityLabel = value; }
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

        /// <summary>
        /// Each new instance sorts by "Ascending" and "ProjectCode" until a caller changes these.
        /// </summary>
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

    }

}
