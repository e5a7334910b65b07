/*
 * Orders ProjectAuthorization items for sorting by FullName or ProjectLabel, with the column and
 * direction fixed when the comparer is built.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Users
{
    public class ProjectAuthorizationCollection : IComparer<ProjectAuthorization>
    {
        private string _sortColumn = null;
        private string _sortDirection = null;

        /// <summary>
        /// Direction comes before column in the parameter list, the reverse of the field order.
        /// </summary>
        public ProjectAuthorizationCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        public int Compare(ProjectAuthorization x, ProjectAuthorization y)
        {
            int returnValue = 0;
            // Only the exact text "Ascending" selects ascending order; "Descending", null or any
            // other text falls to the else branch.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "FullName":
                        // Case is ignored under the invariant culture, so "smith" and "Smith"
                        // compare as 0; a null name sorts before any non-null one.
                        returnValue = String.Compare(x.FullName, y.FullName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        returnValue = String.Compare(x.ProjectLabel, y.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                switch (_sortColumn)
                {
                    case "FullName":
                        // Descending order comes from swapping the arguments rather than negating
                        // the result.
                        returnValue = String.Compare(y.FullName, x.FullName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        returnValue = String.Compare(y.ProjectLabel, x.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            // An unrecognised or null column leaves 0, so every pair compares as equal.
            return returnValue;
        }
        public interface IPartageInterveningKey
        {
            string InterveningKey
            {
                get;
                set;
            }
        }
    }
}
