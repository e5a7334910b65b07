/*
 * Orders HeritageAcces records by a column name and direction text fixed at construction, for use
 * with a list sort. Text columns compare case-insensitively under the invariant culture, and
 * CreatedDate compares chronologically. Any unknown or null column falls back to InterveningKey.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    public class HeritageAccesCollection : IComparer<HeritageAcces>
    {
        private string _sortColumn;
        private string _sortDirection;

        public HeritageAccesCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        public int Compare(HeritageAcces x, HeritageAcces y)
        {
            int result = 0;

            // Only the exact text "Ascending" picks this branch; every other direction, including
            // null, sorts descending.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "InterveningKey":

                        // string.Compare places a null key before any non-null key, so records
                        // with no key come first when ascending.
                        result = string.Compare(x.InterveningKey, y.InterveningKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AccesKey":

                        result = string.Compare(x.AccesKey, y.AccesKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InterveningName":

                        result = string.Compare(x.InterveningName, y.InterveningName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AccesName":

                        result = string.Compare(x.AccesName, y.AccesName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // DateTime.Compare orders by the dates' tick values, earliest first in
                        // this branch.
                        result = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;


                    // Unmatched columns still sort by InterveningKey, so an unexpected column name
                    // yields key order instead of treating all records as equal.
                    default:
                        result = string.Compare(x.InterveningKey, y.InterveningKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }

            }
            else
            {
                // Each case mirrors the ascending one with x and y swapped, which reverses the
                // order, so records with null keys come last here.
                switch (_sortColumn)
                {

                    case "InterveningKey":

                        result = string.Compare(y.InterveningKey, x.InterveningKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AccesKey":

                        result = string.Compare(y.AccesKey, x.AccesKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InterveningName":

                        result = string.Compare(y.InterveningName, x.InterveningName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AccesName":

                        result = string.Compare(y.AccesName, x.AccesName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    default:
                        result = string.Compare(y.InterveningKey, x.InterveningKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            return result;
        }
    }
}
