/*
 * Orders Trace objects for a sort, using one of ten text properties chosen by name and a direction
 * chosen by a string. A caller builds one instance with the direction and the column, then passes
 * it to a sort such as List<Trace>.Sort, which calls Compare over and over. Both settings are
 * fixed at construction and read by every Compare call. Comparisons ignore case and use the
 * invariant culture, so the order does not change with the server's culture.
 */
using System;
using System.Collections.Generic;
using System.Collections;

namespace Objects.Commun
{
    public class TraceCollection : IComparer<Trace>
    {
        /// <summary>
        /// Must match one of the case labels exactly, letter case included. Otherwise Compare
        /// returns 0 for every pair, and an unstable sort such as List.Sort then leaves the items
        /// in no guaranteed order.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Only the exact text "Ascending" selects ascending order. Any other value gives
        /// descending order, including "Descending", null and a lower-case "ascending".
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// The direction comes first and the column second, the reverse of the field order. Passing
        /// them swapped gives descending order on a column name of "Ascending", which matches no
        /// case, so every pair compares equal.
        /// </summary>
        public TraceCollection(string sortDirection, string sortColumn)
        {
            this._sortColumn = sortColumn;
            this._sortDirection = sortDirection;
        }

        public int Compare(Trace x, Trace y)
        {
            int retVal = 0;
            // SortDirection.Ascending.ToString() yields "Ascending", so this is an ordinal,
            // case-sensitive equality test against that text.
            if (this._sortDirection == System.Web.UI.WebControls.SortDirection.Ascending.ToString())
            {
                switch (this._sortColumn)
                {
                    case "TraceCode":
                        // string.Compare puts null before any string, so in ascending order Traces
                        // with a null value come first. For example, "abc" against "ABD" gives a
                        // negative value, which places x before y.
                        retVal = string.Compare(x.TraceCode, y.TraceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TraceNatureLabel":
                        retVal = string.Compare(x.TraceNatureLabel, y.TraceNatureLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TraceTypeLabel":
                        retVal = string.Compare(x.TraceTypeLabel, y.TraceTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TraceValue":
                        retVal = string.Compare(x.TraceValue, y.TraceValue, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        retVal = string.Compare(x.ProjectLabel, y.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        retVal = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormLabel":
                        retVal = string.Compare(x.FormLabel, y.FormLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActionLabel":
                        retVal = string.Compare(x.ActionLabel, y.ActionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        retVal = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedBy":
                        retVal = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                // Descending order comes from passing y before x to the same comparisons, which
                // flips the sign. "abc" against "ABD" now gives a positive value, so the Trace
                // with "ABD" comes first and null values go last.
                switch (this._sortColumn)
                {
                    case "TraceCode":
                        retVal = string.Compare(y.TraceCode, x.TraceCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TraceNatureLabel":
                        retVal = string.Compare(y.TraceNatureLabel, x.TraceNatureLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TraceTypeLabel":
                        retVal = string.Compare(y.TraceTypeLabel, x.TraceTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TraceValue":
                        retVal = string.Compare(y.TraceValue, x.TraceValue, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        retVal = string.Compare(y.ProjectLabel, x.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        retVal = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormLabel":
                        retVal = string.Compare(y.FormLabel, x.FormLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActionLabel":
                        retVal = string.Compare(y.ActionLabel, x.ActionLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        retVal = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedBy":
                        retVal = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            // Stays 0 when the column name matches no case, so every pair counts as equal.
            return retVal;
        }
    }
}
