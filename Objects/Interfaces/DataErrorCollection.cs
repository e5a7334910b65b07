/*
 * Orders DataError items by a column name and direction text given at construction. Compare picks
 * a property on each call: text columns compare case-insensitively with invariant culture, the
 * flag and count columns compare as integers, and the three date columns compare as parsed
 * DateTime values. Descending order swaps the arguments, and any direction text other than exactly
 * "Ascending" counts as descending. There is no fallback column, so an unmatched name leaves every
 * pair equal.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Interfaces
{
    public class DataErrorCollection : IComparer<DataError>
    {
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// The first argument is the direction and the second the column, both read again on every
        /// Compare call.
        /// </summary>
        public DataErrorCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        public int Compare(DataError x, DataError y)
        {
            // Stays 0 when no case matches, so a null column or "errorLabel" (the match is
            // case-sensitive) makes every pair compare equal and the sort gives no defined order.
            int ret = 0;

            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ErrorLabel":
                        ret = string.Compare(x.ErrorLabel, y.ErrorLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Request":
                        ret = string.Compare(x.Request, y.Request, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ErrorFlag":
                        // x's value is written out as text and parsed back to an int, then
                        // compared with y's value; flags 0 and 1 give a negative result, so 0
                        // comes first.
                        ret = int.Parse(x.ErrorFlag.ToString()).CompareTo(y.ErrorFlag);
                        break;
                    case "ErrorCount":
                        ret = int.Parse(x.ErrorCount.ToString()).CompareTo(y.ErrorCount);
                        break;
                    case "CreatedDate":
                        // Each date is turned into text and parsed back under the current culture,
                        // so the pair compares by time value and the order is chronological rather
                        // than alphabetical.
                        ret = DateTime.Parse(x.CreatedDate.ToString()).CompareTo(DateTime.Parse(y.CreatedDate.ToString()));
                        break;
                    case "CreatedBy":
                        ret = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        ret = DateTime.Parse(x.ModifiedDate.ToString()).CompareTo(DateTime.Parse(y.ModifiedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        ret = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        ret = DateTime.Parse(x.LastUpdate.ToString()).CompareTo(DateTime.Parse(y.LastUpdate.ToString()));
                        break;
                }
            }
            else
            {
                switch (_sortColumn)
                {
                    case "ErrorLabel":
                        ret = string.Compare(y.ErrorLabel, x.ErrorLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Request":
                        ret = string.Compare(y.Request, x.Request, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ErrorFlag":
                        // The roles are swapped here: y's value is parsed and compared with x's,
                        // so the higher flag comes first.
                        ret = int.Parse(y.ErrorFlag.ToString()).CompareTo(x.ErrorFlag);
                        break;
                    case "ErrorCount":
                        ret = int.Parse(y.ErrorCount.ToString()).CompareTo(x.ErrorCount);
                        break;
                    case "CreatedDate":
                        // Same text round trip as the ascending date cases, with y first so later
                        // dates lead.
                        ret = DateTime.Parse(y.CreatedDate.ToString()).CompareTo(DateTime.Parse(x.CreatedDate.ToString()));
                        break;
                    case "CreatedBy":
                        ret = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        ret = DateTime.Parse(y.ModifiedDate.ToString()).CompareTo(DateTime.Parse(x.ModifiedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        ret = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        ret = DateTime.Parse(y.LastUpdate.ToString()).CompareTo(DateTime.Parse(x.LastUpdate.ToString()));
                        break;
                }
            }

            return ret;
        }
    }

}
