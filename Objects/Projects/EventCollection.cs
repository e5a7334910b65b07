/*
 * Orders Event objects by one named column, for use wherever an IComparer<Event> is accepted, such
 * as List<Event>.Sort. The constructor stores a direction string and a column name. On every call
 * Compare reads both, picks an ascending or a descending branch, and inside it switches on the
 * column to compare that one property of the two events. Text columns compare case-insensitively
 * with the invariant culture, and date columns compare by DateTime value. The comparer holds no
 * events itself, and its settings cannot change after construction.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    #region Event Collection

    /// <summary>
    /// Collection of Event 
    /// </summary>
    public class EventCollection : IComparer<Event>
    {
        /// <summary>
        /// Exact, case-sensitive property name matched by the switch in Compare; a name with no
        /// case there makes every pair compare equal.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Only a value equal to SortDirection.Ascending.ToString(), that is "Ascending", selects
        /// ascending order; any other value, including null or a lowercase "ascending", gives
        /// descending order.
        /// </summary>
        private string _sortDirection;
        /// <summary>
        /// EventCollection object constructor
        /// </summary>
        /// <param name="sortDirection">string ("Ascending", "Descending")</param>
        /// <param name="sortColumn">string name of the sorting column name</param>
        public EventCollection(string sortDirection, string sortColumn)
        {
            // Neither value is validated here; an unknown column or direction is accepted and
            // shows up only in the results of Compare.
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// Compare method, for sorting 
        /// </summary>
        /// <param name="x">Event</param>
        /// <param name="y">Event</param>
        /// <returns>int</returns>
        public int Compare(Event x, Event y)
        {
            // Stays 0 when the column matches no case, so for an unknown column List.Sort sees all
            // events as equal and, as an unstable sort, may leave them in any order.
            int result = 0;
            // Ordinal == against the enum's name: "Ascending" takes this branch, while
            // "Descending" or "ASCENDING" takes the else branch.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                // A switch on a string matches exactly, so "eventkey" matches no case. Both
                // arguments must be non-null events, since every case reads a property of each.
                switch (_sortColumn)
                {
                    case "EventKey":
                        // Negative when x sorts first. Case is ignored, so "alpha" against "Beta"
                        // gives a negative result. A null key sorts before any non-null key, and
                        // two nulls are equal.
                        result = string.Compare(x.EventKey, y.EventKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectCode":
                        result = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventCode":
                        result = string.Compare(x.EventCode, y.EventCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventLabel":
                        result = string.Compare(x.EventLabel, y.EventLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventModeCode":
                        // Codes compare as text, not as numbers, so "10" sorts before "9" because
                        // '1' precedes '9'.
                        result = string.Compare(x.EventModeCode, y.EventModeCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventModeLabel":
                        result = string.Compare(x.EventModeLabel, y.EventModeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Role label and role code are separate columns, and sorting by one does not
                    // break ties with the other. Events with equal labels therefore keep an
                    // arbitrary relative order.
                    case "CallingRoleLabel":
                        result = string.Compare(x.CallingRoleLabel, y.CallingRoleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallingRoleCode":
                        result = string.Compare(x.CallingRoleCode, y.CallingRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallingName":
                        result = string.Compare(x.CallingName, y.CallingName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallingKey":
                        result = string.Compare(x.CallingKey, y.CallingKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConcerningRoleLabel":
                        result = string.Compare(x.ConcerningRoleLabel, y.ConcerningRoleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConcerningRoleCode":
                        result = string.Compare(x.ConcerningRoleCode, y.ConcerningRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConcerningName":
                        result = string.Compare(x.ConcerningName, y.ConcerningName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConcerningKey":
                        result = string.Compare(x.ConcerningKey, y.ConcerningKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventDate":
                        // Dates compare by tick count, ignoring DateTimeKind; an earlier EventDate
                        // in x gives a negative result and places x first.
                        result = DateTime.Compare(x.EventDate, y.EventDate);
                        break;
                    case "CategoryCode":
                        result = string.Compare(x.CategoryCode, y.CategoryCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CategoryLabel":
                        result = string.Compare(x.CategoryLabel, y.CategoryLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Comment":
                        result = string.Compare(x.Comment, y.Comment, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DataLink":
                        result = string.Compare(x.DataLink, y.DataLink, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "KeyWord":
                        result = string.Compare(x.KeyWord, y.KeyWord, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StatusLabel":
                        result = string.Compare(x.StatusLabel, y.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        result = DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "CreatedBy":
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
                // Descending order swaps x and y in each call instead of changing the sign. For
                // example, with "alpha" as x and "Beta" as y, the call compares "Beta" to "alpha"
                // and returns a positive value, so "Beta" sorts first.
                switch (_sortColumn)
                {
                    // This switch must list the same columns as the ascending one. A column added
                    // to only one branch sorts in that direction and leaves every pair equal in
                    // the other.
                    case "EventKey":
                        result = string.Compare(y.EventKey, x.EventKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectCode":
                        result = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventCode":
                        result = string.Compare(y.EventCode, x.EventCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventLabel":
                        result = string.Compare(y.EventLabel, x.EventLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventModeCode":
                        result = string.Compare(y.EventModeCode, x.EventModeCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventModeLabel":
                        result = string.Compare(y.EventModeLabel, x.EventModeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallingRoleLabel":
                        result = string.Compare(y.CallingRoleLabel, x.CallingRoleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallingRoleCode":
                        result = string.Compare(y.CallingRoleCode, x.CallingRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallingName":
                        result = string.Compare(y.CallingName, x.CallingName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CallingKey":
                        result = string.Compare(y.CallingKey, x.CallingKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConcerningRoleLabel":
                        result = string.Compare(y.ConcerningRoleLabel, x.ConcerningRoleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConcerningRoleCode":
                        result = string.Compare(y.ConcerningRoleCode, x.ConcerningRoleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConcerningName":
                        result = string.Compare(y.ConcerningName, x.ConcerningName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ConcerningKey":
                        result = string.Compare(y.ConcerningKey, x.ConcerningKey, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "EventDate":
                        // Swapped like the text columns, so the latest EventDate comes first.
                        result = DateTime.Compare(y.EventDate, x.EventDate);
                        break;
                    case "CategoryCode":
                        result = string.Compare(y.CategoryCode, x.CategoryCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CategoryLabel":
                        result = string.Compare(y.CategoryLabel, x.CategoryLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Comment":
                        result = string.Compare(y.Comment, x.Comment, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DataLink":
                        result = string.Compare(y.DataLink, x.DataLink, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "KeyWord":
                        result = string.Compare(y.KeyWord, x.KeyWord, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StatusLabel":
                        result = string.Compare(y.StatusLabel, x.StatusLabel, StringComparison.InvariantCultureIgnoreCase);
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
                        // Last case of the descending switch; with no default, an unknown column
                        // leaves result at 0 here, as in the ascending branch.
                        result = DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;
                }
            }
            // Only the sign is meaningful, since string.Compare does not promise -1 or 1, so
            // callers should test the result against zero.
            return result;
        }
    }

    #endregion
}
