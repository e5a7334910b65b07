/*
 * Orders User objects by a named column for a grid sort. The constructor stores a direction string
 * and a column name, and each Compare call reads both to choose a branch and then a property. Text
 * columns are compared case-insensitively under the invariant culture, and dates go through
 * Comparer.Default. The stored values never change after construction, so one instance gives a
 * fixed ordering.
 */
using System;
using System.Web.UI.WebControls;
using Privetec.Providers;

namespace Objects.Users
{
    /// <summary>
    /// Comparer for sorting users by a grid column name. The direction must be the text of
    /// SortDirection.Ascending to sort ascending; any other value, including null, sorts
    /// descending.
    /// </summary>
    public class UserCollection : System.Collections.Generic.IComparer<User>
    {
        /// <summary>
        /// Matched by an exact, case-sensitive switch, so "phone" does not select the Phone case
        /// and sorts by UserName instead.
        /// </summary>
        private string _sortColumn;
        private string _sortDirection;
        /// <summary>
        /// Direction comes first, then column. If the two arguments are swapped, "Ascending"
        /// becomes the column and falls to the UserName default, and the column name becomes the
        /// direction, so the sort is descending.
        /// </summary>
        public UserCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// Both x and y must be non-null, because every case reads a property from each. A null
        /// property string sorts before any text when ascending.
        /// </summary>
        public int Compare(User x, User y)
        {
            int res = 0;
            // Descending is done by swapping x and y, not by negating the result, so both branches
            // must keep the same column list.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case ("UserName"):
                        res = string.Compare(x.UserName, y.UserName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("LanguageLabel"):
                        res = string.Compare(x.LanguageLabel, y.LanguageLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("ThemeLabel"):
                        res = string.Compare(x.ThemeLabel, y.ThemeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("ProfileLabel"):
                        res = string.Compare(x.ProfileLabel, y.ProfileLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("LastLoginDate"):
                        // Dates are compared as values, so the order is chronological.
                        res = System.Collections.Comparer.Default.Compare(x.LastLoginDate, y.LastLoginDate);
                        break;
                    // Compared as text, not as a number or duration, so "10" sorts before "9" when
                    // ascending.
                    case ("Timeofconnection"):
                        res = string.Compare(x.Timeofconnection, y.Timeofconnection, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("LastTreatmentLabel"):
                        res = string.Compare(x.LastTreatmentLabel, y.LastTreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Phone numbers are ordered character by character, so spacing and prefixes
                    // affect the order.
                    case ("Phone"):
                        res = string.Compare(x.Phone, y.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // An unknown column name falls back to sorting by UserName.
                    default:
                        res = string.Compare(x.UserName, y.UserName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }

            }
            else
            {
                // Mirrors the ascending cases one for one. A column added only above would sort by
                // UserName when descending.
                switch (_sortColumn)
                {
                    case ("UserName"):
                        res = string.Compare(y.UserName, x.UserName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("LanguageLabel"):
                        res = string.Compare(y.LanguageLabel, x.LanguageLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("ThemeLabel"):
                        res = string.Compare(y.ThemeLabel, x.ThemeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("ProfileLabel"):
                        res = string.Compare(y.ProfileLabel, x.ProfileLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("LastLoginDate"):
                        res = System.Collections.Comparer.Default.Compare(y.LastLoginDate, x.LastLoginDate);
                        break;
                    case ("Timeofconnection"):
                        res = string.Compare(y.Timeofconnection, x.Timeofconnection, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("LastTreatmentLabel"):
                        res = string.Compare(y.LastTreatmentLabel, x.LastTreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case ("Phone"):
                        res = string.Compare(y.Phone, x.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        res = string.Compare(y.UserName, x.UserName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            // Equal keys return 0 and no second column is compared, so rows with the same value
            // have no defined order among themselves.
            return res;
        }
    }
}
