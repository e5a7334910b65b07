/*
 * Orders ReportBatch items for a sort by one column named as a string, with the direction and
 * column fixed when the comparer is built. Compare picks one of two switch blocks from the
 * direction: the descending block passes y before x, and the other passes x before y, which
 * reverses the order. Text columns ignore case under the invariant culture, and a null value sorts
 * before any text. Date and ReturnCode columns compare as values, not as text.
 */
using System;
using System.Collections.Generic;
using Objects.Projects;
using Objects.Commun;
using System.Web.UI.WebControls;

namespace Objects.Interfaces
{
    #region PRIVETECINTERVENING
    #region CLASSES
    #region ReportBatchCollection

    /// <summary>
    /// Collection of ReportBatch 
    /// </summary>
    public class ReportBatchCollection : IComparer<ReportBatch>
    {
        /// <summary>
        /// Sort settings are fixed at construction and apply to every comparison made by this
        /// instance.
        /// </summary>
        private string _sortColumn;
        private string _sortDirection;
        /// <summary>
        /// ReportBatchCollection object constructor
        /// </summary>
        /// <param name="sortDirection">string ("Ascending", "Descending")</param>
        /// <param name="sortColumn">string name of the sorting column name</param>
        public ReportBatchCollection(string sortDirection, string sortColumn)
        {
            // The constructor stores both strings without checking them. A null column matches no
            // case in either switch, so every Compare call then returns 0.
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// Compare method, for sorting 
        /// </summary>
        /// <param name="x">ReportBatch</param>
        /// <param name="y">ReportBatch</param>
        /// <returns>int</returns>
        public int Compare(ReportBatch x, ReportBatch y)
        {
            // This starting value is what Compare returns when the column matches no case.
            int result = 0;
            // Only the exact string "Descending" selects this branch. Any other value, including
            // null, takes the else branch.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                // There is no default case, so an unknown column name returns 0 for every pair and
                // leaves the order unspecified.
                switch (_sortColumn)
                {
                    // Case is ignored, so "abc" and "ABC" compare as 0. Because y comes first
                    // here, null values end up after text in this order.
                    case "LunchCode":
                        result = string.Compare(y.LunchCode, x.LunchCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TaskCode":
                        result = string.Compare(y.TaskCode, x.TaskCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TaskTypeLabel":
                        result = string.Compare(y.TaskTypeLabel, x.TaskTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        result = string.Compare(y.ProjectLabel, x.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PlanLabel":
                        result = string.Compare(y.PlanLabel, x.PlanLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OtherLabel":
                        result = string.Compare(y.OtherLabel, x.OtherLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OperationCode":
                        result = string.Compare(y.OperationCode, x.OperationCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OperationLabel":
                        result = string.Compare(y.OperationLabel, x.OperationLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReturnCode":
                        // The value is turned into text and parsed back under the same culture,
                        // which gives the same integer, so this is a plain integer comparison. For
                        // example, with x.ReturnCode 10 and y.ReturnCode 2, 2.CompareTo(10) is -1,
                        // so x sorts first and 10 comes before 2.
                        int returnCode = y.ReturnCode;
                        int returnCodeY = int.Parse(returnCode.ToString());
                        result = returnCodeY.CompareTo(x.ReturnCode);
                        break;
                    case "CreatedDate":
                        // DateTime values compare by their ticks. With y first, later dates sort
                        // earlier.
                        result = y.CreatedDate.CompareTo(x.CreatedDate);
                        break;
                    case "CreatedBy":
                        result = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        // ModifiedDate follows the same rule as CreatedDate: the latest
                        // modification comes first in this branch.
                        result = y.ModifiedDate.CompareTo(x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        // LastUpdate is compared as a full DateTime, time of day included, so two
                        // batches updated on the same day still get a defined order.
                        result = y.LastUpdate.CompareTo(x.LastUpdate);
                        break;
                }
            }
            else
            {
                // This branch has the same columns as the one above with x and y swapped. A column
                // added to one switch must also be added to the other.
                switch (_sortColumn)
                {
                    // With x first, "abc" before "abd" gives a negative result, so x sorts first.
                    // A null LunchCode comes before any text.
                    case "LunchCode":
                        result = string.Compare(x.LunchCode, y.LunchCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TaskCode":
                        result = string.Compare(x.TaskCode, y.TaskCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TaskTypeLabel":
                        result = string.Compare(x.TaskTypeLabel, y.TaskTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProjectLabel":
                        result = string.Compare(x.ProjectLabel, y.ProjectLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PlanLabel":
                        result = string.Compare(x.PlanLabel, y.PlanLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OtherLabel":
                        result = string.Compare(x.OtherLabel, y.OtherLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OperationCode":
                        result = string.Compare(x.OperationCode, y.OperationCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "OperationLabel":
                        result = string.Compare(x.OperationLabel, y.OperationLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // This is the same round trip as in the descending block. With x.ReturnCode 2
                    // and y.ReturnCode 10, the result is -1, so 2 sorts before 10.
                    case "ReturnCode":
                        int returnCode = x.ReturnCode;
                        int returnCodeX = int.Parse(returnCode.ToString());
                        result = returnCodeX.CompareTo(y.ReturnCode);
                        break;
                    case "CreatedDate":
                        // Earlier dates sort first here, because x is passed before y.
                        result = x.CreatedDate.CompareTo(y.CreatedDate);
                        break;
                    case "CreatedBy":
                        result = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        result = x.ModifiedDate.CompareTo(y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        // LastUpdate is compared by ticks, so only identical timestamps tie.
                        result = x.LastUpdate.CompareTo(y.LastUpdate);
                        break;
                }
            }
            // By the IComparer rule, a negative result puts x before y, a positive result puts y
            // first, and 0 leaves the pair with no defined relative order.
            return result;
        }
    }

    #endregion
    #endregion
    #endregion
}
