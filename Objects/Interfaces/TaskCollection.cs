/*
 * Orders Task records by a column name and direction text fixed at construction, for use as an
 * IComparer<Task> in a sort. Compare checks the direction once: only the exact text "Ascending"
 * keeps x before y, and any other value, null included, runs the mirrored switch with the operands
 * swapped. Text columns compare ignoring case under the invariant culture; date columns use
 * DateTime.Compare at full tick precision. A column name with no matching case leaves the result
 * at 0.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Interfaces
{
    public class TaskCollection : IComparer<Task>
    {
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// Direction comes first, column second; reversing them sends every call to the descending
        /// switch with an unmatched column, so every comparison returns 0.
        /// </summary>
        public TaskCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        public int Compare(Task x, Task y)
        {
            // Starting at 0 means an unknown or null column makes all items compare equal, and an
            // unstable sort such as List<T>.Sort may then reorder them freely.
            int result = 0;
            // Case-sensitive test: "ascending" in lower case falls to the descending branch.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "LunchCode":
                        // Example: LunchCode "a10" against "A9" compares character by character
                        // ignoring case, so "a10" sorts first because '1' precedes '9'; codes are
                        // not compared as numbers.
                        result = string.Compare(x.LunchCode, y.LunchCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LunchLabel":
                        result = string.Compare(x.LunchLabel, y.LunchLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TaskCode":
                        result = string.Compare(x.TaskCode, y.TaskCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TaskLabel":
                        result = string.Compare(x.TaskLabel, y.TaskLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        result = string.Compare(x.ProjectLabel, y.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OtherLabel":
                        result = string.Compare(x.OtherLabel, y.OtherLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OriginalLastUpdate":
                        // DateTime.Compare looks only at ticks, so times one tick apart are
                        // ordered and Kind is ignored.
                        result = DateTime.Compare(x.OriginalLastUpdate, y.OriginalLastUpdate);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "CreatedBy":
                        // A null CreatedBy sorts before any text, since string.Compare treats null
                        // as least.
                        result = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        result = DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;
                }
            }
            else
            {
                // Mirror of the ascending switch with x and y swapped in every case, so each
                // column sorts in reverse; both switches list the same twelve columns.
                switch (_sortColumn)
                {
                    case "LunchCode":
                        result = string.Compare(y.LunchCode, x.LunchCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LunchLabel":
                        result = string.Compare(y.LunchLabel, x.LunchLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TaskCode":
                        result = string.Compare(y.TaskCode, x.TaskCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TaskLabel":
                        result = string.Compare(y.TaskLabel, x.TaskLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        result = string.Compare(y.ProjectLabel, x.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OtherLabel":
                        result = string.Compare(y.OtherLabel, x.OtherLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OriginalLastUpdate":
                        result = DateTime.Compare(y.OriginalLastUpdate, x.OriginalLastUpdate);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "CreatedBy":
                        result = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        result = DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;
                }
            }
            // Ties on the chosen column return 0; no second column is consulted.
            return result;
        }
    }
}
