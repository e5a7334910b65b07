using System;
using System.Collections;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Commun
{
    /// <summary>
    /// SettingCollection compares Setting objects for sorting, implementing the IComparer interface.
    /// </summary>
    public class SettingCollection: IComparer<Setting>
    {
        private string _sortColumn;
        private string _sortDirection;

        public SettingCollection()
        {
        }

        public SettingCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        #region IComparer Support
        /// <summary>
        /// Compares two objects and returns a value indicating whether one is less than, equal to, or greater than the other.
        /// </summary>
        /// <param name="x">The reference of a Setting</param>
        /// <param name="y">The reference of a Setting</param> 
        /// <returns>A signed integer that indicates the relative values of x and y</returns>
        public int Compare(Setting x, Setting y)
        {
            int result = 0;

            // The direction is matched against the enum's name, so only the exact string
            // "Ascending" sorts ascending; null, empty or any other text falls through to
            // descending order.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                // Column names are matched case-sensitively; an unknown or null column sorts by
                // Code, so the comparer always yields a usable order.
                switch (_sortColumn)
                {
                    case "Code":
                        // String.Compare orders a null property before any non-null one and treats
                        // two nulls as equal, so settings with missing values still compare
                        // without throwing.
                        result = String.Compare(x.Code, y.Code, StringComparison.InvariantCultureIgnoreCase);
                        break;                
                    case "Value":
                        result = String.Compare(x.Value, y.Value, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Comment":
                        result = String.Compare(x.Comment, y.Comment, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        result = String.Compare(x.Code, y.Code, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                // Descending order swaps the arguments rather than negating the result, which
                // keeps each branch a plain mirror of the ascending one.
                switch (_sortColumn)
                {
                    case "Code":
                        result = String.Compare(y.Code,  x.Code, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Value":
                        result = String.Compare(y.Value, x.Value, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Comment":
                        result = String.Compare(y.Comment, x.Comment, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        result = String.Compare(y.Code, x.Code, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }

            return result;
        }
        #endregion
    }
}
