/*
 * Orders lists of projects, geographical sectors and project actors by a column named in text, and
 * carries the WorkPlace record. Each comparer keeps the direction and column given to its
 * constructor and, on every Compare call, takes the ascending branch only when the direction
 * equals SortDirection.Ascending.ToString(); otherwise it runs a mirror switch with the arguments
 * swapped. Strings compare case-insensitively under the invariant culture, dates with
 * DateTime.Compare, and a few numeric columns through Int32 parsing. An unknown column leaves the
 * result at 0, so every pair counts as equal.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;
using Objects.Commun;

namespace Objects.Projects
{
    #region Project Collection
    /// <summary>
    /// Orders Project objects by the column and direction fixed at construction; neither can change
    /// afterwards, so sorting differently needs a new instance. Compare matches the column against
    /// exact, case-sensitive labels, so "projectcode" falls to the default case and every pair
    /// compares as 0.
    /// </summary>
    public class ProjectCollection : IComparer<Project>
    {
        string _sortColumn;
        string _sortDirection;
        /// <summary>
        /// Direction comes first and column second, the reverse of the field order above. Swapping
        /// them still compiles: new ProjectCollection("ProjectCode", "Ascending") sets direction
        /// "ProjectCode", which is not "Ascending", so the descending branch runs with column
        /// "Ascending", which has no case, and every pair compares as 0.
        /// </summary>
        public ProjectCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        #region IComparer<Project> Members 
        /// <summary>
        /// Returns below zero when x goes first, zero when they tie and above zero when y goes
        /// first. x and y must be non-null for any named column, since the first property read
        /// would throw NullReferenceException; an unknown column reads nothing and returns 0.
        /// </summary>
        public int Compare(Project x, Project y)
        {
            int result = 0;
            // String == compares ordinally and case-sensitively against "Ascending", the name of
            // the Ascending member of the web controls SortDirection enumeration. A null or
            // differently cased direction takes the else branch and sorts descending.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // InvariantCultureIgnoreCase ignores letter case and gives the same result
                        // under every server culture: "abc" against "ABD" is negative, "Abc"
                        // against "aBC" is 0. A null property sorts before any string, and two
                        // nulls tie.
                        result = String.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProductCode":
                        result = String.Compare(x.ProductCode, y.ProductCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProductLabel":
                        result = String.Compare(x.ProductLabel, y.ProductLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        result = String.Compare(x.ProjectLabel, y.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectManagerCode":
                        result = String.Compare(x.ProjectManagerCode, y.ProjectManagerCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectManagerFullName":
                        result = String.Compare(x.ProjectManagerFullName, y.ProjectManagerFullName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StatusCode":
                        result = String.Compare(x.StatusCode, y.StatusCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StatusLabel":
                        result = String.Compare(x.StatusLabel, y.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "MailAPHDeputy":
                        result = String.Compare(x.MailAPHDeputy, y.MailAPHDeputy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GivenQuantity":
                        // x's value is turned into text and parsed back with Int32.Parse before
                        // CompareTo against y's value, so its text must be a whole number in the
                        // Int32 range or Parse throws FormatException or OverflowException. With 5
                        // and 12, 5.CompareTo(12) is negative, so the smaller quantity goes first.
                        result = Int32.Parse(x.GivenQuantity.ToString()).CompareTo(y.GivenQuantity);
                        break;
                    case "OfferedQuantity":
                        result = Int32.Parse(x.OfferedQuantity.ToString()).CompareTo(y.OfferedQuantity);
                        break;
                    case "LaunchDate":
                        // DateTime.Compare orders by tick count: an earlier LaunchDate gives a
                        // negative result, and two identical instants give 0.
                        result = DateTime.Compare(x.LaunchDate, y.LaunchDate);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "ProportioningUnitLabel":
                        result = String.Compare(x.ProportioningUnitLabel, y.ProportioningUnitLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProportioningTypeLabel":
                        result = String.Compare(x.ProportioningTypeLabel, y.ProportioningTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TimingFrequencyLabel":
                        result = String.Compare(x.TimingFrequencyLabel, y.TimingFrequencyLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormatProductLabel":
                        result = String.Compare(x.FormatProductLabel, y.FormatProductLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "UnitCapacityLabel":
                        result = String.Compare(x.UnitCapacityLabel, y.UnitCapacityLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;

                    case "UnitCapacity":
                        result = Int32.Parse(x.UnitCapacity.ToString()).CompareTo(y.UnitCapacity);
                        break;
                    // An unmatched column leaves result at 0, so the comparer reports every pair
                    // as equal and a sort gains no meaningful order from it.
                    default:
                        break;
                }
            }
            else
            {
                // Descending order comes from swapping the arguments rather than negating the
                // ascending result. Example: ascending, "A" against "B" gives a negative value;
                // here the call becomes Compare("B", "A"), which is positive, so "B" goes first.
                // This switch must list the same nineteen column names as the ascending one, or a
                // column would sort one way and tie the other.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        result = String.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProductCode":
                        result = String.Compare(y.ProductCode, x.ProductCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProductLabel":
                        result = String.Compare(y.ProductLabel, x.ProductLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        result = String.Compare(y.ProjectLabel, x.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectManagerCode":
                        result = String.Compare(y.ProjectManagerCode, x.ProjectManagerCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectManagerFullName":
                        result = String.Compare(y.ProjectManagerFullName, x.ProjectManagerFullName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StatusCode":
                        result = String.Compare(y.StatusCode, x.StatusCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StatusLabel":
                        result = String.Compare(y.StatusLabel, x.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "MailAPHDeputy":
                        result = String.Compare(y.MailAPHDeputy, x.MailAPHDeputy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GivenQuantity":
                        // The swap puts y's value through the Int32 text round trip here, so the
                        // same parse rules now apply to y instead of x.
                        result = Int32.Parse(y.GivenQuantity.ToString()).CompareTo(x.GivenQuantity);
                        break;
                    case "OfferedQuantity":
                        result = Int32.Parse(y.OfferedQuantity.ToString()).CompareTo(x.OfferedQuantity);
                        break;
                    case "LaunchDate":
                        result = DateTime.Compare(y.LaunchDate, x.LaunchDate);
                        break;
                    // Cases appear in a different sequence from the ascending switch; C# matches a
                    // switch by value, so the sequence has no effect on results.
                    case "TimingFrequencyLabel":
                        result = String.Compare(y.TimingFrequencyLabel, x.TimingFrequencyLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "ProportioningUnitLabel":
                        result = String.Compare(y.ProportioningUnitLabel, x.ProportioningUnitLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProportioningTypeLabel":
                        result = String.Compare(y.ProportioningTypeLabel, x.ProportioningTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormatProductLabel":
                        result = String.Compare(y.FormatProductLabel, x.FormatProductLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "UnitCapacityLabel":
                        result = String.Compare(y.UnitCapacityLabel, x.UnitCapacityLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "UnitCapacity":
                        result = Int32.Parse(y.UnitCapacity.ToString()).CompareTo(x.UnitCapacity);
                        break;
                    default:
                        break;
                }
            }
            return result;
        }

        #endregion
    }
    #endregion
    #region geographical sector
    /// <summary>
    /// Orders GeographicalSector objects the same way as ProjectCollection, over nine columns
    /// covering codes, label and audit fields. Direction and column are read only in Compare, so
    /// the parameterless constructor produces an instance whose sort settings are both null.
    /// </summary>
    public class GeographicalSectorCollection : IComparer<GeographicalSector>
    {
        string _sortColumn;
        string _sortDirection;
        /// <summary>
        /// With both fields null, Compare takes the descending branch because null is not
        /// "Ascending", and a switch on a null string matches no case label, so every pair returns
        /// 0; the two-argument constructor is needed for any real ordering.
        /// </summary>
        public GeographicalSectorCollection()
        {

        }
        /// <summary>
        /// Same argument order as ProjectCollection: direction first, then column.
        /// </summary>
        public GeographicalSectorCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        #region IComparer<GeographicalSector> Members
        public int Compare(GeographicalSector x, GeographicalSector y)
        {
            int result = 0;
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "SectorCode":
                        result = String.Compare(x.SectorCode, y.SectorCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "IMS":
                        result = String.Compare(x.IMS, y.IMS, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ETMS":
                        // The x value goes through text and int.Parse while the y value goes
                        // through Convert.ToInt32, so each side must convert to a whole number in
                        // Int32 range or the call throws. With ETMS values 30 and 7,
                        // 30.CompareTo(7) is positive and the sector with 7 goes first.
                        result = int.Parse(x.ETMS.ToString()).CompareTo(Convert.ToInt32(y.ETMS));
                        break;
                    case "Label":
                        result = String.Compare(x.Label, y.Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        result = String.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // Dates compare by ticks only; an earlier CreatedDate sorts first.
                        result = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "ModifiedBy":
                        result = String.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "LastUpdate":
                        result = DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;
                    // An unmatched column, null included, leaves result at 0.
                    default:
                        break;
                }
            }
            else
            {
                // The mirror switch swaps x and y in each call and covers the same nine columns;
                // the ETMS case now parses y's text and converts x.
                switch (_sortColumn)
                {
                    case "SectorCode":
                        result = String.Compare(y.SectorCode, x.SectorCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "IMS":
                        result = String.Compare(y.IMS, x.IMS, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ETMS":
                        result = int.Parse(y.ETMS.ToString()).CompareTo(Convert.ToInt32(x.ETMS));
                        break;
                    case "Label":
                        result = String.Compare(y.Label, x.Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        result = String.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "ModifiedBy":
                        result = String.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "LastUpdate":
                        result = DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;
                    default:
                        break;
                }
            }
            return result;
        }

        #endregion
    }
    #endregion
    /// <summary>
    /// Carries one workplace record: intervening key and name, structure type, phone, field,
    /// address code and full address, corporate name, geographical sector and audit fields, plus a
    /// preferred sort column and direction. Properties store and return their fields with no
    /// checks. Unlike in Treatment and ProjectActor, the sort direction field here is private, so
    /// it can only be reached through SortDirection.
    /// </summary>
    public class WorkPlace
    {
        #region Global declaration 
        #region Members
        private Boolean _flag;
        private string _interveningKey;
        private string _interveningName;
        private string _structTypeCode;
        private string _structTypeLabel;
        private string _phone;
        private string _fieldName;
        private string _fieldCode;
        private string _adrCode;
        private string _addressComplete;
        private string _corporateName;
        private string _geographicalSectorCode;
        private string _geographicalSectorLabel;
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;
        /// <summary>
        /// The defaults sort by InterveningName in ascending order; "Ascending" is the exact text
        /// the comparers in this file test for ascending order.
        /// </summary>
        private string _sortDirection = "Ascending";
        private string _sortColumn = "InterveningName";
        #endregion

        #endregion
        #region Constructor
        /// <summary>
        /// Field initialisers still run, so a new instance keeps the default sort settings while
        /// every string stays null and every date is DateTime.MinValue.
        /// </summary>
        public WorkPlace()
        {

        }

        #endregion
        #region Properties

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

        public string StructTypeCode
        {
            get { return _structTypeCode; }
            set { _structTypeCode = value; }
        }

        public string StructTypeLabel
        {
            get { return _structTypeLabel; }
            set { _structTypeLabel = value; }
        }

        public string Phone
        {
            get { return _phone; }
            set { _phone = value; }
        }

        public string FieldName
        {
            get { return _fieldName; }
            set { _fieldName = value; }
        }

        public string FieldCode
        {
            get { return _fieldCode; }
            set { _fieldCode = value; }
        }

        public string AdrCode
        {
            get { return _adrCode; }
            set { _adrCode = value; }
        }

        public string AddressComplete
        {
            get { return _addressComplete; }
            set { _addressComplete = value; }
        }

        public string CorporateName
        {
            get { return _corporateName; }
            set { _corporateName = value; }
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
    }
    /// <summary>
    /// Orders ProjectActor objects by the direction and column fixed at construction, using the
    /// same branch test as the other comparers. Its sixteen column names cover every ProjectActor
    /// property except Flag, ProjectTitle, StructCode and the two sort settings, so those columns
    /// compare every pair as 0.
    /// </summary>
    public class ProjectActorCollection : IComparer<ProjectActor>
    {
        #region Spri 5
        /// <summary>
        /// Both values come only from the constructor; ProjectActor.SortDirection and SortColumn
        /// are not read here unless a caller passes them in.
        /// </summary>
        string _sortColumn;
        string _sortDirection;
        /// <summary>
        /// Direction first, then column, as in the other comparers.
        /// </summary>
        public ProjectActorCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        #region IComparer<ProjectActor> Members
        /// <summary>
        /// Non-null x and y are required for every named column. Ascending, ActorName "b" against
        /// "C" is negative because case is ignored and b precedes c; an ordinal comparison would
        /// put "C" first, since code 67 is below 98.
        /// </summary>
        public int Compare(ProjectActor x, ProjectActor y)
        {
            int result = 0;
            // Only the exact text "Ascending" selects this branch.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        result = String.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Actor":
                        result = String.Compare(x.Actor, y.Actor, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActorName":
                        result = String.Compare(x.ActorName, y.ActorName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Role":
                        result = String.Compare(x.Role, y.Role, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RoleLabel":
                        result = String.Compare(x.RoleLabel, y.RoleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FunctionLabel":
                        result = String.Compare(x.FunctionLabel, y.FunctionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SpecialityLabel":
                        result = String.Compare(x.SpecialityLabel, y.SpecialityLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Address":
                        result = String.Compare(x.Address, y.Address, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Phone":
                        result = String.Compare(x.Phone, y.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorLabel":
                        result = String.Compare(x.GeographicalSectorLabel, y.GeographicalSectorLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActorTypeLabel":
                        result = String.Compare(x.ActorTypeLabel, y.ActorTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Creation dates compare by ticks, so the older record goes first; identical
                    // instants tie.
                    case "CreatedDate":
                        result = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "CreatedBy":
                        result = String.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = String.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        result = DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;
                    // Unmatched columns, such as ProjectTitle or StructCode, keep result at 0.
                    default:
                        break;
                }
            }
            else
            {
                // Arguments swap in each case to reverse the order; ActorTypeLabel sits second
                // here instead of eleventh, which has no effect because the switch matches by
                // value, but both switches must keep the same sixteen names.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        result = String.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActorTypeLabel":
                        result = String.Compare(y.ActorTypeLabel, x.ActorTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Actor":
                        result = String.Compare(y.Actor, x.Actor, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActorName":
                        result = String.Compare(y.ActorName, x.ActorName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Role":
                        result = String.Compare(y.Role, x.Role, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RoleLabel":
                        result = String.Compare(y.RoleLabel, x.RoleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FunctionLabel":
                        result = String.Compare(y.FunctionLabel, x.FunctionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "SpecialityLabel":
                        result = String.Compare(y.SpecialityLabel, x.SpecialityLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Address":
                        result = String.Compare(y.Address, x.Address, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Phone":
                        result = String.Compare(y.Phone, x.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorLabel":
                        result = String.Compare(y.GeographicalSectorLabel, x.GeographicalSectorLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "CreatedBy":
                        result = String.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = String.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        result = DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;
                    default:
                        break;
                }
            }
            // The value is 0 whenever no case matched, whatever x and y hold.
            return result;
        }
        #endregion
        #endregion
    }
}
