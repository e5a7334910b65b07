/*
 * Orders WorkPlace records for a list sort by one of fourteen column names, with the direction and
 * column fixed at construction. The four date columns compare chronologically, and the other ten
 * compare as text, case-insensitively under the invariant culture. A column name outside those
 * fourteen matches no case and makes every pair compare equal. Descending order is produced by
 * swapping the operands.
 */
using System;
using System.Collections.Generic;
using System.Web;

namespace Objects.Projects
{
    public class WorkPlaceCollection : IComparer<WorkPlace>
    {
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// The arguments are stored as given and neither is checked, so a null column simply
        /// matches no case.
        /// </summary>
        public WorkPlaceCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        public int Compare(WorkPlace x, WorkPlace y)
        {
            // Remains 0 for an unknown column, so the sort treats all records as equal and, being
            // unstable, may reorder them.
            int result = 0;

            // SortDirection is written in full because this file does not import
            // System.Web.UI.WebControls; only the exact text "Ascending" picks ascending order.
            if (_sortDirection == System.Web.UI.WebControls.SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    // Case is ignored, so "abc" and "ABC" compare as equal, leaving their relative
                    // order to the sort.
                    case "InterveningName":
                        result = string.Compare(x.InterveningName, y.InterveningName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StructTypeLabel":
                        result = string.Compare(x.StructTypeLabel, y.StructTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorLabel":
                        result = string.Compare(x.GeographicalSectorLabel, y.GeographicalSectorLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Phone numbers compare as text, not numbers: "10" comes before "9" because
                    // the first characters '1' and '9' decide.
                    case "Phone":
                        result = string.Compare(x.Phone, y.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FieldName":
                        result = string.Compare(x.FieldName, y.FieldName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Codes are text as well, so "A10" sorts before "A2".
                    case "FieldCode":
                        result = string.Compare(x.FieldCode, y.FieldCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AdrCode":
                        result = string.Compare(x.AdrCode, y.AdrCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Compares the AddressComplete values as whole strings; nulls come before any
                    // text.
                    case "AddressComplete":
                        result = string.Compare(x.AddressComplete, y.AddressComplete, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CorporateName":
                        result = string.Compare(x.CorporateName, y.CorporateName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // DateTime.Compare puts earlier dates first in this branch.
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
                // Each case mirrors the ascending one with x and y swapped, so later dates and
                // later text come first and null values come last.
                switch (_sortColumn)
                {
                    case "InterveningName":
                        result = string.Compare(y.InterveningName, x.InterveningName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StructTypeLabel":
                        result = string.Compare(y.StructTypeLabel, x.StructTypeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorLabel":
                        result = string.Compare(y.GeographicalSectorLabel, x.GeographicalSectorLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Phone":
                        // With the operands swapped, "9" comes ahead of "10" here.
                        result = string.Compare(y.Phone, x.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FieldName":
                        result = string.Compare(y.FieldName, x.FieldName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FieldCode":
                        result = string.Compare(y.FieldCode, x.FieldCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AdrCode":
                        result = string.Compare(y.AdrCode, x.AdrCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AddressComplete":
                        result = string.Compare(y.AddressComplete, x.AddressComplete, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CorporateName":
                        result = string.Compare(y.CorporateName, x.CorporateName, StringComparison.InvariantCultureIgnoreCase);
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
            return result;
        }
    }
}
