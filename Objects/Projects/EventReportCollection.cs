/*
 * Orders EventReport items for a grid by one column, named at construction in the direction also
 * given there. Compare checks the direction text first. Exactly "Ascending" passes x before y to
 * the field comparison, while any other value, null included, passes y first and so reverses the
 * order. A switch on the column name then compares one field: text case-insensitively under the
 * invariant culture, and dates with DateTime.Compare. The sign of that call is the result, and a
 * column name with no case gives 0.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    /// <summary>
    /// Holds no list of its own and no state beyond the two constructor values. It only supplies
    /// the comparison that a sort calls.
    /// </summary>
    public class EventReportCollection : IComparer<EventReport>
    {
        /// <summary>
        /// Must equal one of the case labels exactly, case included; anything else makes every pair
        /// tie.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Only the exact enum-name text "Ascending" selects ascending order.
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// Constructeur
        /// </summary>
        /// <param name="sortDirection">Direction de tri</param>
        /// <param name="sortColumn">Colonne sur laquelle s'effectue le tri </param>
        public EventReportCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// A negative result places x first, a positive one places y first, and 0 means a tie for
        /// this column. Reading a field of a null item throws.
        /// </summary>
        public int Compare(EventReport x, EventReport y)
        {
            int k = 0;
            // SortDirection.Ascending.ToString() returns the member name "Ascending".
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "FicheTypeLabel":
                        // Null labels sort before all others here, and two nulls tie. Case is
                        // ignored, so "Grave" and "grave" tie, and their relative order is left to
                        // the sort.
                        k = string.Compare(x.FicheTypeLabel, y.FicheTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GraviteFlagLabel":
                        k = string.Compare(x.GraviteFlagLabel, y.GraviteFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectCode":
                        k = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReportCode":
                        k = string.Compare(x.ReportCode, y.ReportCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RelatedEffectLabel":
                        k = string.Compare(x.RelatedEffectLabel, y.RelatedEffectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        k = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DoctorName":
                        k = string.Compare(x.DoctorName, y.DoctorName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallDate":
                        // DateTime.Compare looks only at ticks, so Kind is ignored. A
                        // DateTime.MinValue sorts before every other date in ascending order.
                        k = DateTime.Compare(x.CallDate, y.CallDate);
                        break;
                    case "EventLabel":
                        k = string.Compare(x.EventLabel, y.EventLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Description":
                        k = string.Compare(x.Description, y.Description, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventBeginDate":
                        k = DateTime.Compare(x.EventBeginDate, y.EventBeginDate);
                        break;
                    case "EventEndDate":
                        // Each date column compares on its own. A tie on EventEndDate is not
                        // broken by any other field, so tied rows keep whatever order the sort
                        // leaves them in.
                        k = DateTime.Compare(x.EventEndDate, y.EventEndDate);
                        break;
                    case "ProductLabel":
                        k = string.Compare(x.ProductLabel, y.ProductLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProductBeginDate":
                        k = DateTime.Compare(x.ProductBeginDate, y.ProductBeginDate);
                        break;
                    case "ProductEndDate":
                        k = DateTime.Compare(x.ProductEndDate, y.ProductEndDate);
                        break;
                    case "StatusLabel":
                        // Orders by the spelling of the label, letter by letter, ignoring case.
                        k = string.Compare(x.StatusLabel, y.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        k = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "CreatedBy":
                        k = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        k = DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        k = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        k = DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;

                }
            }
            else
            {
                // Mirror of the ascending switch with the arguments swapped. Both switches list
                // the same columns, so a new column needs a case in each, or it sorts in only one
                // direction.
                switch (_sortColumn)
                {
                    case "FicheTypeLabel":
                        k = string.Compare(y.FicheTypeLabel, x.FicheTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GraviteFlagLabel":
                        k = string.Compare(y.GraviteFlagLabel, x.GraviteFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectCode":
                        k = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReportCode":
                        k = string.Compare(y.ReportCode, x.ReportCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RelatedEffectLabel":
                        k = string.Compare(y.RelatedEffectLabel, x.RelatedEffectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        k = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DoctorName":
                        k = string.Compare(y.DoctorName, x.DoctorName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallDate":
                        // Example: a CallDate on x earlier than the one on y gives
                        // DateTime.Compare(y, x) > 0, so x is placed after y and the latest call
                        // comes first.
                        k = DateTime.Compare(y.CallDate, x.CallDate);
                        break;
                    case "EventLabel":
                        k = string.Compare(y.EventLabel, x.EventLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Description":
                        k = string.Compare(y.Description, x.Description, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventBeginDate":
                        k = DateTime.Compare(y.EventBeginDate, x.EventBeginDate);
                        break;
                    case "EventEndDate":
                        k = DateTime.Compare(y.EventEndDate, x.EventEndDate);
                        break;
                    case "ProductLabel":
                        k = string.Compare(y.ProductLabel, x.ProductLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProductBeginDate":
                        k = DateTime.Compare(y.ProductBeginDate, x.ProductBeginDate);
                        break;
                    case "ProductEndDate":
                        k = DateTime.Compare(y.ProductEndDate, x.ProductEndDate);
                        break;
                    case "StatusLabel":
                        // Case-insensitive, so labels that differ only in case tie in this branch
                        // too.
                        k = string.Compare(y.StatusLabel, x.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        k = DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "CreatedBy":
                        k = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        k = DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        k = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        // The latest LastUpdate comes first, and DateTime.MinValue values end up
                        // last.
                        k = DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;

                }
            }

            // A result of 0 comes either from a real tie or from an unmatched column name, and the
            // caller cannot tell the two apart.
            return k;
        }
    }
}
