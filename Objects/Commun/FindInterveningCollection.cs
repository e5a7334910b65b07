/*
 * Orders FindIntervening items for a sort call, using a column name and a direction text fixed at
 * construction. Compare reads both fields on each call and picks one of three text properties,
 * comparing them case-insensitively with invariant culture. Descending order comes from swapping
 * the arguments rather than negating the result, and an unknown column falls back to Name.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Commun
{
    public class FindInterveningCollection : IComparer<FindIntervening>
    {
        /// <summary>
        /// Matched case-sensitively against the case labels; any other text, null included, sorts
        /// by Name.
        /// </summary>
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// Leaves both fields null, so Compare sorts by Name in descending order, since null never
        /// equals "Ascending".
        /// </summary>
        public FindInterveningCollection()
        {
        }
        /// <summary>
        /// Direction comes first and column second, the reverse of the field order; swapping them
        /// sends both values to the default descending Name sort.
        /// </summary>
        public FindInterveningCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        public int Compare(FindIntervening x, FindIntervening y)
        {
            int ret = 0;

            // Only the exact enum name "Ascending" selects this branch; "Descending", "asc" or
            // null all take the reversed branch.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "Name":
                        // string.Compare puts a null name before any text, so in ascending order
                        // null names lead.
                        ret = string.Compare(x.Name, y.Name, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FirstName":
                        ret = string.Compare(x.FirstName, y.FirstName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FunctionCode":
                        ret = string.Compare(x.FunctionCode, y.FunctionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        ret = string.Compare(x.Name, y.Name, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                switch (_sortColumn)
                {
                    case "Name":
                        ret = string.Compare(y.Name, x.Name, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FirstName":
                        ret = string.Compare(y.FirstName, x.FirstName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FunctionCode":
                        ret = string.Compare(y.FunctionCode, x.FunctionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        ret = string.Compare(y.Name, x.Name, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }

            return ret;
        }
    }

}
