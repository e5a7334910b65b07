/*
 * Orders MulticriteriaSearchResult items for a sort by one property named as text, ascending or
 * descending as set at construction. Compare checks the direction once, then a switch on the
 * column name picks the property. The descending switch passes y before x, and the other switch
 * passes x before y. Text properties compare ignoring case under the invariant culture, and the
 * three date properties compare as DateTime values. Neither field changes after the constructor,
 * so one instance gives the same order on every call.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;
using Objects.Commun;

namespace Objects.Projects
{
    #region MulticriteriaSearchResult
    /// <summary>
    /// Represents a MulticriteriaSearchResult object
    /// </summary>
    public class MulticriteriaSearchResultCollection : IComparer<MulticriteriaSearchResult>
    {
        /// <summary>
        /// Sort settings are fixed at construction and apply to every comparison made by this
        /// instance.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// The match is case-sensitive, so "descending" in lower case does not match and gives
        /// ascending order.
        /// </summary>
        private string _sortDirection;
        /// <summary>
        /// MulticriteriaSearchResult object constructor
        /// </summary>
        /// <param name="sortDirection">string ("Ascending", "Descending")</param>
        /// <param name="sortColumn">string name of the sorting column name</param>
        public MulticriteriaSearchResultCollection(string sortDirection, string sortColumn)
        {
            // Stored without checking. A column name that no case lists shows up only as all-zero
            // results when Compare runs.
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// Compare method, for sorting 
        /// </summary>
        /// <param name="x">MulticriteriaSearchResult</param>
        /// <param name="y">MulticriteriaSearchResult</param>
        /// <returns>int</returns>
        public int Compare(MulticriteriaSearchResult x, MulticriteriaSearchResult y)
        {
            // Left at 0 if no case matches. In that case x and y are never read, so null items
            // pass through without an exception.
            int result = 0;
            // Only the exact string "Descending" selects this branch. Any other value takes the
            // else branch.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                // There is no default case, so an unknown column name returns 0 for every pair and
                // leaves the order unspecified.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // Sorting descending on ProjectCode with x = "a1" and y = "B2":
                        // string.Compare("B2", "a1") is positive because case is ignored, so x
                        // goes after y and "B2" comes first.
                        result = string.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        result = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "QuestionCode":
                        // Codes compare as text, not as numbers, so "10" sorts between "1" and
                        // "2".
                        result = string.Compare(y.QuestionCode, x.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ResultCode":
                        result = string.Compare(y.ResultCode, x.ResultCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ResultLabel":
                        result = string.Compare(y.ResultLabel, x.ResultLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RetainedFlagCode":
                        result = string.Compare(y.RetainedFlagCode, x.RetainedFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RetainedFlagLabel":
                        result = string.Compare(y.RetainedFlagLabel, x.RetainedFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        DateTime createdDate = y.CreatedDate;
                        DateTime createdDateX = createdDate;
                        // CompareTo uses only the tick count, and the copy into createdDateX
                        // changes nothing. Two items with the same time compare as 0.
                        result = createdDateX.CompareTo(x.CreatedDate);
                        break;
                    case "CreatedBy":
                        result = string.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        DateTime modifiedDate = y.ModifiedDate;
                        DateTime modifiedDateX = modifiedDate;
                        result = modifiedDateX.CompareTo(x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = string.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        DateTime lastUpdate = y.LastUpdate;
                        DateTime lastUpdateY = lastUpdate;
                        result = lastUpdateY.CompareTo(x.LastUpdate);
                        break;                
                }
            }
            else
            {
                // This branch has the same columns as the one above with x and y swapped. Both
                // switches must be kept in step.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // A null property sorts before any non-null value in this branch and after
                        // it in the descending one. Two nulls compare as 0.
                        result = string.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PatientCode":
                        result = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "QuestionCode":
                        result = string.Compare(x.QuestionCode, y.QuestionCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ResultCode":
                        result = string.Compare(x.ResultCode, y.ResultCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ResultLabel":
                        result = string.Compare(x.ResultLabel, y.ResultLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RetainedFlagCode":
                        result = string.Compare(x.RetainedFlagCode, y.RetainedFlagCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "RetainedFlagLabel":
                        result = string.Compare(x.RetainedFlagLabel, y.RetainedFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        DateTime createdDate = x.CreatedDate;
                        DateTime createdDateY = createdDate;
                        // This is the same tick-only comparison as the descending case, with x
                        // first so that earlier dates come first.
                        result = createdDateY.CompareTo(y.CreatedDate);
                        break;
                    case "CreatedBy":
                        result = string.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        DateTime modifiedDate = x.ModifiedDate;
                        DateTime modifiedDateY = modifiedDate;
                        result = modifiedDateY.CompareTo(y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        result = string.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        DateTime lastUpdate = x.LastUpdate;
                        DateTime lastUpdateX = lastUpdate;
                        result = lastUpdateX.CompareTo(y.LastUpdate);
                        break;
                }
            }
            // A negative value puts x first and a positive one puts y first. A value of 0 gives no
            // order, and a sort that is not stable may reorder such pairs.
            return result;
        }
    }
    #endregion
}
