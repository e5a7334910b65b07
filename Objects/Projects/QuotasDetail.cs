/*
 * Holds one delivered quantity for a project and intervening party: the quantity, its date, who
 * delivered it, and in which structure and place. It also carries audit fields and a default sort
 * state. Apart from two read-only properties built from stored fields, every property returns
 * exactly what was last set.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Objects.Projects
{
    public class QuotasDetail
    {
        /// <summary>
        /// Sort state starts as "Ascending" on the "LivredDate" column; the direction field is
        /// public and can also be written directly.
        /// </summary>
        public string _sortDirection = "Ascending";
        private string _sortColumn = "LivredDate";

        private bool _flag;
        private string _theme;
        private string _projectCode;
        private string _interveningKey;
        /// <summary>
        /// Quantity and dates are value types, so an unset record reads 0 and DateTime.MinValue.
        /// </summary>
        private int _livredQuantity;
        private DateTime _livredDate;
        private string _livredByCode;
        private string _livredByName;
        private string _structCode;
        private string _structName;
        private string _livredIn;
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;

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
        /// Leaves all fields at their defaults apart from the sort fields set above.
        /// </summary>
        public QuotasDetail()
        {
          
        }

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
        public int LivredQuantity
        {
            get { return _livredQuantity; }
            set { _livredQuantity = value; }
        }
        public DateTime LivredDate
        {
            get { return _livredDate; }
            set { _livredDate = value; }
        }
        /// <summary>
        /// Formatted from LivredDate on each read with ToShortDateString, so the text follows the
        /// current thread culture; an unset date gives the short form of DateTime.MinValue.
        /// </summary>
        public string LivredDateLabel
        {
            get { return _livredDate.ToShortDateString(); }
        }
        public string LivredByCode
        {
            get { return _livredByCode; }
            set { _livredByCode = value; }
        }
        public string LivredByName
        {
            get { return _livredByName; }
            set { _livredByName = value; }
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
        public string LivredIn
        {
            get { return _livredIn; }
            set { _livredIn = value; }
        }
        /// <summary>
        /// Joins StructName and LivredIn with one space, and C# concatenation turns null into empty
        /// text. StructName "A" with LivredIn null gives "A ", and both null give a single space.
        /// </summary>
        public string WorkPlace
        {
            get { return _structName + " " + _livredIn; }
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
