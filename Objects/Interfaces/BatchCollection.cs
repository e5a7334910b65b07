/*
 * Orders Batch objects for sorting: the comparer is built with a direction name and a column name,
 * and Compare orders two batches by that column. Descending order comes from swapping the operands
 * rather than negating the result. A column name that no case matches makes every pair compare
 * equal, which leaves the order to the sort algorithm.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Web;
using Objects.Interfaces;

namespace Objects.Interfaces
{
    public class BatchCollection : IComparer<Batch>
    {
        /// <summary>
        /// The switch on this value is case sensitive, so "lunchcode" matches no column.
        /// </summary>
        string _sortColumn;
        string _sortDirection;

        /// <summary>
        /// The direction comes first and the column second, the reverse of the field order.
        /// </summary>
        public BatchCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        public int Compare(Batch x, Batch y)
        {
            int returnValue = 0;

            // The direction is matched against the enum's name, so only the exact text "Descending"
            // takes this branch. Any other value, including null or other casing, takes the else
            // branch.
            if (_sortDirection == System.Web.UI.WebControls.SortDirection.Descending.ToString())
            {
                switch (_sortColumn)
                {
                    case "LunchCode":
                        // Text columns compare with invariant culture and ignore case. A null
                        // value sorts before any string.
                        returnValue = String.Compare(y.LunchCode, x.LunchCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActivityFlagCode":
                        returnValue = String.Compare(y.ActivityFlagCode, x.ActivityFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastExecution":
                        // Date columns go through ToString and DateTime.Parse, both using the
                        // current culture. A value whose text does not parse as a date throws
                        // FormatException.
                        returnValue = DateTime.Parse(y.LastExecution.ToString()).CompareTo(DateTime.Parse(x.LastExecution.ToString()));
                        break;
                    case "TaskNumber":
                        // Only y's value is parsed from text; x's value goes straight to
                        // CompareTo. With y = 7 and x = 3 the result is positive, so 7 sorts
                        // before 3.
                        returnValue = int.Parse(y.TaskNumber.ToString()).CompareTo(x.TaskNumber);
                        break;
                    case "ReturnCode":
                        returnValue = String.Compare(y.ReturnCode, x.ReturnCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        returnValue = DateTime.Parse(y.CreatedDate.ToString()).CompareTo(DateTime.Parse(x.CreatedDate.ToString()));
                        break;
                    case "CreatedBy":
                        returnValue = String.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        returnValue = DateTime.Parse(y.ModifiedDate.ToString()).CompareTo(DateTime.Parse(x.ModifiedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        returnValue = String.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        returnValue = DateTime.Parse(y.LastUpdate.ToString()).CompareTo(DateTime.Parse(x.LastUpdate.ToString()));
                        break;
                }
            }
            else
            {
                switch (_sortColumn)
                {
                    case "LunchCode":
                        returnValue = String.Compare(x.LunchCode, y.LunchCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ActivityFlagCode":
                        returnValue = String.Compare(x.ActivityFlagCode, y.ActivityFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastExecution":
                        returnValue = DateTime.Parse(x.LastExecution.ToString()).CompareTo(DateTime.Parse(y.LastExecution.ToString()));
                        break;
                    case "TaskNumber":
                        // Ascending mirror of the descending case: with x = 3 and y = 7 the result
                        // is negative, so 3 sorts first.
                        returnValue = int.Parse(x.TaskNumber.ToString()).CompareTo(y.TaskNumber);
                        break;
                    case "ReturnCode":
                        returnValue = String.Compare(x.ReturnCode, y.ReturnCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        returnValue = DateTime.Parse(x.CreatedDate.ToString()).CompareTo(DateTime.Parse(y.CreatedDate.ToString()));
                        break;
                    case "CreatedBy":
                        returnValue = String.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        returnValue = DateTime.Parse(x.ModifiedDate.ToString()).CompareTo(DateTime.Parse(y.ModifiedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        returnValue = String.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        returnValue = DateTime.Parse(x.LastUpdate.ToString()).CompareTo(DateTime.Parse(y.LastUpdate.ToString()));
                        break;
                }
            }


            // Stays 0 when the column matches no case, so those batches count as equal.
            return returnValue;
        }

    }
}
