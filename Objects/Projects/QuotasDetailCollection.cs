/*
 * Sorts QuotasDetail objects by one named column in one direction. Both are given to the
 * constructor and stay fixed for the comparer's lifetime. Compare first checks whether the
 * direction text equals "Ascending", then switches on the column name to compare the matching
 * property pair. Text columns compare culture-invariantly and ignore case, date columns use
 * DateTime.Compare, and LivredQuantity compares as integers. The descending branch repeats the
 * same cases with x and y swapped, and a column name that matches no case leaves the result at 0.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    /// <summary>
    /// Tri des élts dans l'objet QuotasDetail
    /// </summary>
    public class QuotasDetailCollection : IComparer<QuotasDetail>
    {
        #region Membres privés
        /// <summary>
        /// Must equal a case label in Compare exactly, including case; otherwise every pair ties.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Only the exact text "Ascending" selects ascending order. Anything else, null included,
        /// selects descending.
        /// </summary>
        private string _sortDirection;
        #endregion

        #region Constructeur

        /// <summary>
        /// Constructeur par défaut
        /// </summary>
        public QuotasDetailCollection(string sortDirection, string sortColumn)
        {
            // Arguments arrive direction first and column second. If they are reversed at a call
            // site, the column matches no case and every comparison stays 0.
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        #endregion

        #region Methode
        /// <summary>
        /// Returns a negative, zero or positive value following the IComparer rule. For string
        /// columns, String.Compare sorts null before any non-null text.
        /// </summary>
        public int Compare(QuotasDetail x, QuotasDetail y)
        {
            // Default result when no case matches, so an unknown column makes every pair equal.
            int res = 0;

            // Compares against the name of the WebControls SortDirection.Ascending enum member;
            // the == test is case-sensitive.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // Example: "p1" and "P1" tie, and "P1" against "P2" gives a negative
                        // value, so P1 comes first.
                        res = String.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InterveningKey":
                        res = System.String.Compare(x.InterveningKey, y.InterveningKey, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LivredQuantity":
                        // LivredQuantity is read into an int, and the ToString/int.Parse round
                        // trip gives back the same number, so the order is plain integer order.
                        // Example: 5 against 12 gives a negative value, so 5 comes first, whereas
                        // as text "12" would precede "5".
                        int qt = x.LivredQuantity;
                        int replicatesCountValue = int.Parse(qt.ToString());
                        res = replicatesCountValue.CompareTo(y.LivredQuantity);
                        break;
                    case "LivredDate":
                        // Delivery dates compare by tick count, so a DateTime.MinValue date sorts
                        // first in this branch.
                        res = System.DateTime.Compare(x.LivredDate, y.LivredDate);
                        break;
                    case "LivredByName":
                        res = System.String.Compare(x.LivredByName, y.LivredByName, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StructName":
                        res = System.String.Compare(x.StructName, y.StructName, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LivredIn":
                        res = System.String.Compare(x.LivredIn, y.LivredIn, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "WorkPlace":
                        res = System.String.Compare(x.WorkPlace, y.WorkPlace, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        res = System.DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "CreatedBy":
                        res = System.String.Compare(x.CreatedBy, y.CreatedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        res = System.DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        res = System.String.Compare(x.ModifiedBy, y.ModifiedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        res = System.DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;
                }
            }
            else
            {
                // Every case below passes y before x, which reverses the order: 12 against 5 gives
                // a positive value, so 12 now comes first.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        res = String.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "InterveningKey":
                        res = System.String.Compare(y.InterveningKey, x.InterveningKey, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LivredQuantity":
                        // Mirrors the ascending quantity case, with y's quantity read and parsed
                        // first.
                        int qt = y.LivredQuantity;
                        int replicatesCountValue = int.Parse(qt.ToString());
                        res = replicatesCountValue.CompareTo(x.LivredQuantity);
                        break;
                    case "LivredDate":
                        res = System.DateTime.Compare(y.LivredDate, x.LivredDate);
                        break;
                    case "LivredByName":
                        res = System.String.Compare(y.LivredByName, x.LivredByName, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "StructName":
                        res = System.String.Compare(y.StructName, x.StructName, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LivredIn":
                        res = System.String.Compare(y.LivredIn, x.LivredIn, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "WorkPlace":
                        res = System.String.Compare(y.WorkPlace, x.WorkPlace, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // In this branch the most recent date sorts first and DateTime.MinValue
                        // last.
                        res = System.DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "CreatedBy":
                        res = System.String.Compare(y.CreatedBy, x.CreatedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        res = System.DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        res = System.String.Compare(y.ModifiedBy, x.ModifiedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        res = System.DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;
                }
            }
            // Only one column decides the order, so items equal on it keep no defined relative
            // order unless the sort that uses this comparer is stable.
            return res;
        }


        #endregion
    }
}
