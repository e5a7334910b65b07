/*
 * Orders EditSelectionHeader items by one named column, for use as an IComparer when a list of
 * them is sorted. The constructor fixes the column and direction, and Compare reads them on every
 * call. Compare picks a field by column name, compares text fields case-insensitively under the
 * invariant culture, and compares date fields by parsing their text form. Descending order swaps
 * the operands, so both switches list the same nine column names.
 */
namespace Objects.Editions
{
    using System;
    using System.Collections.Generic;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Despite its name this type holds no items; it only supplies the ordering that a sort routine
    /// calls back into.
    /// </summary>
    public class EditSelectionHeaderCollection : IComparer<EditSelectionHeader>
    {
        /// <summary>
        /// Matched case-sensitively against exact property names in Compare. An unknown name or
        /// null leaves every pair equal, so a sort then keeps no particular order.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Matched against the text of SortDirection.Descending. Any other value, including null or
        /// a different casing, takes the second branch.
        /// </summary>
        private string _sortDirection;

        /// <summary>
        /// Sort the edit selection header collection
        /// </summary>
        /// <param name="sortDirection">Sort direction name</param>
        /// <param name="sortColumn">Column to sort by</param>
        public EditSelectionHeaderCollection(string sortDirection,string sortColumn)
        {
            this._sortColumn = sortColumn;
            this._sortDirection = sortDirection;
        }
    
        // Compare / sort the collection
        public int Compare(EditSelectionHeader x,EditSelectionHeader y)
        {
            // Stays 0 when no case matches, which reports the two items as equal.
            int r = 0;
            // Descending order comes from passing y before x, not from negating a result, so each
            // case below mirrors its ascending twin.
            if(this._sortDirection == SortDirection.Descending.ToString())
            {
                switch(this._sortColumn)
                {
                    case "EditionCode":
                    {
                        // string.Compare places a null before any non-null value, so with the
                        // operands swapped, nulls end up last in descending order.
                        r = string.Compare(y.EditionCode,x.EditionCode,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "SelectionCode":
                    {
                        r = string.Compare(y.SelectionCode,x.SelectionCode,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "SelectionTypeCode":
                    {
                        r = string.Compare(y.SelectionTypeCode,x.SelectionTypeCode,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "SelectionLabel":
                    {
                        r = string.Compare(y.SelectionLabel,x.SelectionLabel,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "CreatedDate":
                    {
                        // The value is written out with ToString and read back with DateTime.Parse
                        // under the current culture; text that does not parse throws
                        // FormatException out of the whole sort. Example: y on 2 March and x on 1
                        // March give a positive result, so y sorts ahead of x.
                        var compareDate = DateTime.Parse(y.CreatedDate.ToString());
                        r = compareDate.CompareTo(DateTime.Parse(x.CreatedDate.ToString()));
                        break;
                    }
                    case "CreatedBy":
                    {
                        r = string.Compare(y.CreatedBy,x.CreatedBy,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "ModifiedDate":
                    {
                        var compareDate = DateTime.Parse(y.ModifiedDate.ToString());
                        r = compareDate.CompareTo(DateTime.Parse(x.ModifiedDate.ToString()));
                        break;
                    }
                    case "ModifiedBy":
                    {
                        r = string.Compare(y.ModifiedBy,x.ModifiedBy,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }      
                    case "LastUpdate":
                    {
                        var compareDate = DateTime.Parse(y.LastUpdate.ToString());
                        r = compareDate.CompareTo(DateTime.Parse(x.LastUpdate.ToString()));
                        break;
                    }
                }
            }
            else
            {
                // Reached for Ascending and for any direction text other than the exact Descending
                // name.
                switch(this._sortColumn)
                {
                    case "EditionCode":
                    {
                        // In ascending order a null code sorts before all others, and "abc" and
                        // "ABC" compare as 0.
                        r = string.Compare(x.EditionCode,y.EditionCode,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "SelectionCode":
                    {
                        r = string.Compare(x.SelectionCode,y.SelectionCode,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "SelectionTypeCode":
                    {
                        r = string.Compare(x.SelectionTypeCode,y.SelectionTypeCode,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "SelectionLabel":
                    {
                        r = string.Compare(x.SelectionLabel,y.SelectionLabel,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "CreatedDate":
                    {
                        // Same text round trip as the descending date cases, with x first, so
                        // earlier dates come first.
                        var compareDate = DateTime.Parse(x.CreatedDate.ToString());
                        r = compareDate.CompareTo(DateTime.Parse(y.CreatedDate.ToString()));
                        break;
                    }
                    case "CreatedBy":
                    {
                        r = string.Compare(x.CreatedBy,y.CreatedBy,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "ModifiedDate":
                    {
                        var compareDate = DateTime.Parse(x.ModifiedDate.ToString());
                        r = compareDate.CompareTo(DateTime.Parse(y.ModifiedDate.ToString()));
                        break;
                    }
                    case "ModifiedBy":
                    {
                        r = string.Compare(x.ModifiedBy,y.ModifiedBy,StringComparison.InvariantCultureIgnoreCase);
                        break;
                    }
                    case "LastUpdate":
                    {
                        var lastUpdate = DateTime.Parse(x.LastUpdate.ToString());
                        r = lastUpdate.CompareTo(DateTime.Parse(y.LastUpdate.ToString()));
                        break;
                    } 
                }
            }
            // A positive result puts x after y, a negative one puts it before, and zero leaves
            // their relative order to the sort routine, which for List.Sort is not stable.
            return r;
        }
    }
}
