/*
 * Sorts Classification items by one of seven named columns, ascending or descending, for use with
 * List.Sort. The constructor stores the direction and column texts in two fields, and every
 * Compare call reads them again without changing them. Text columns are compared ignoring case
 * under the invariant culture, and date columns are compared with DateTime.CompareTo. Descending
 * order swaps the two operands instead of negating the result.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    /// <summary>
    /// Orders Classification items for List.Sort by a named column and a direction text given at
    /// construction.
    /// </summary>
    public class ClassificationCollection : IComparer<Classification>
    {
        #region Membres privés
        /// <summary>
        /// Must equal one of the seven case labels exactly, with the same casing, or Compare
        /// returns 0.
        /// </summary>
        private string _sortColumn;
        private string _sortDirection;
        #endregion

        #region Constructeur

        /// <summary>
        /// Constructeur par défaut
        /// </summary>
        public ClassificationCollection(string sortDirection, string sortColumn)
        {
            // The parameters come in the order direction, then column, while the fields are
            // assigned column first, so callers must pass the direction text first.
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        #endregion

        #region Methode
        /// <summary>
        /// An unknown or null column name leaves res at 0, so all pairs compare equal.
        /// </summary>
        public int Compare(Classification x, Classification y)
        {
            // Stays 0 when no case label matches, which leaves every pair equal for the sort.
            int res = 0;

            // This is an exact, case-sensitive match against "Descending". Every other value takes
            // the else branch.
            if (_sortDirection == SortDirection.Descending.ToString())
            {
                // Passing y before x reverses the order. For labels "a" and "B", ascending calls
                // Compare("a","B"), which is negative, so "a" comes first. Descending calls
                // Compare("B","a"), which is positive, so "B" comes first.
                switch (_sortColumn)
                {
                    case "TherapeuticClass1Label":
                        // String.Compare puts a null label before any non-null label, so nulls
                        // sort first ascending and last descending.
                        res = System.String.Compare(y.TherapeuticClass1Label, x.TherapeuticClass1Label, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TherapeuticClass2Label":
                        res = System.String.Compare(y.TherapeuticClass2Label, x.TherapeuticClass2Label, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        DateTime CreatedDate = y.CreatedDate;
                        // Dates are compared as values, so sub-second parts are kept on both sides.
                        DateTime CreatedDateTempo = CreatedDate;
                        // DateTime.CompareTo compares ticks only, so two values with different
                        // Kind but equal ticks count as equal.
                        res = CreatedDateTempo.CompareTo(x.CreatedDate);
                        break;
                    case "CreatedBy":
                        res = System.String.Compare(y.CreatedBy, x.CreatedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        DateTime ModifiedDate = y.ModifiedDate;
                        DateTime ModifiedDateTempo = ModifiedDate;
                        res = ModifiedDateTempo.CompareTo(x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        res = System.String.Compare(y.ModifiedBy, x.ModifiedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        DateTime LastUpdate = y.LastUpdate;
                        DateTime LastUpdateTempo = LastUpdate;
                        res = LastUpdateTempo.CompareTo(x.LastUpdate);
                        break;
                }
            }
            else
            {
                // This switch lists the same seven column names as the descending one. A column
                // added to only one switch sorts in one direction and compares equal in the other.
                switch (_sortColumn)
                {
                    case "TherapeuticClass1Label":
                        res = System.String.Compare(x.TherapeuticClass1Label, y.TherapeuticClass1Label, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TherapeuticClass2Label":
                        res = System.String.Compare(x.TherapeuticClass2Label, y.TherapeuticClass2Label, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        DateTime CreatedDate = x.CreatedDate;
                        DateTime CreatedDateTempo = CreatedDate;
                        res = CreatedDateTempo.CompareTo(y.CreatedDate);
                        break;
                    case "CreatedBy":
                        res = System.String.Compare(x.CreatedBy, y.CreatedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        DateTime ModifiedDate = x.ModifiedDate;
                        DateTime ModifiedDateTempo = ModifiedDate;
                        res = ModifiedDateTempo.CompareTo(y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        res = System.String.Compare(x.ModifiedBy, y.ModifiedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        DateTime LastUpdate = x.LastUpdate;
                        // Compares directly without the extra copy used by the other date cases,
                        // and the result is the same.
                        res = LastUpdate.CompareTo(y.LastUpdate);
                        break;
                }
            }
            // Only the sign carries meaning. String.Compare may return magnitudes other than 1.
            return res;
        }
        #endregion
    }
}
