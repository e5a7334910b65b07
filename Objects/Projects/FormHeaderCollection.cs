/*
 * Sorts FormHeader objects by one named column in one direction. Both are fixed when the comparer
 * is built. The constructor stores a direction string and a column name, and Compare reads them on
 * every call: the direction picks one of two switch blocks, and the column picks which property
 * pair is compared. Text columns compare culture-invariantly and ignore case, date columns use
 * DateTime.Compare, and FormCode compares as integers. The descending block does not negate the
 * ascending result; it makes each comparison with its arguments swapped.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    /// <summary>
    /// Holds no items. It only implements IComparer&lt;FormHeader&gt;, so an instance can be passed
    /// to a sort such as List&lt;FormHeader&gt;.Sort, which calls Compare on pairs.
    /// </summary>
    public class FormHeaderCollection : IComparer<FormHeader>
    {
        #region Membres privés
        /// <summary>
        /// Must match a case label in Compare exactly, including case. Otherwise every comparison
        /// returns 0.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Tested with ==, so only the exact text "Ascending" sorts ascending. "ascending",
        /// "Descending", null or any other value takes the descending path.
        /// </summary>
        private string _sortDirection;
        #endregion

        #region Constructeur

        /// <summary>
        /// Constructeur par défaut
        /// </summary>
        public FormHeaderCollection(string sortDirection, string sortColumn)
        {
            // The constructor takes direction first and column second. If the arguments are
            // swapped at a call site, the column matches no case and every pair ties.
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        #endregion

        #region Methode
        public int Compare(FormHeader x, FormHeader y)
        {
            // Stays 0 when the column name matches no case, so an unknown column makes all items
            // equal.
            int res = 0;

            // SortDirection here is the System.Web.UI.WebControls enum, whose Ascending member
            // turns into the text "Ascending".
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        // Example: "abc" and "ABC" give 0, and "A" against "b" gives a negative
                        // value, so A comes first. A null string sorts before any non-null one.
                        res = String.Compare(x.ProjectCode, y.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        // The x side goes through ToString and int.Parse, while the y side uses
                        // Convert.ToInt32. If the text is not a whole number in int range,
                        // int.Parse throws FormatException or OverflowException.
                        int code = int.Parse(x.FormCode.ToString());
                        // Integer compare, so 9 sorts before 10, whereas as text "10" would
                        // precede "9".
                        res = code.CompareTo(Convert.ToInt32(y.FormCode));
                        break;
                    case "FormLabel":
                        res = System.String.Compare(x.FormLabel, y.FormLabel, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReducedLabel":
                        res = System.String.Compare(x.ReducedLabel, y.ReducedLabel, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        res = System.String.Compare(x.CreatedBy, y.CreatedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // DateTime.Compare orders by tick count, so a DateTime.MinValue date sorts
                        // first here and last in the descending block.
                        res = System.DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "ModifiedBy":
                        res = System.String.Compare(x.ModifiedBy, y.ModifiedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        res = System.DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "LastUpdate":
                        res = System.DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;
                }
            }
            else
            {
                // Same columns as above, but every case passes y before x, which reverses the
                // order: "A" against "B" now gives a positive value, so B comes first.
                switch (_sortColumn)
                {
                    case "ProjectCode":
                        res = String.Compare(y.ProjectCode, x.ProjectCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FormCode":
                        // Mirrors the ascending FormCode case with the roles swapped: int.Parse
                        // now runs on y's code and Convert.ToInt32 on x's.
                        res = int.Parse(y.FormCode.ToString()).CompareTo(Convert.ToInt32(x.FormCode));
                        break;
                    case "FormLabel":
                        res = System.String.Compare(y.FormLabel, x.FormLabel, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ReducedLabel":
                        res = System.String.Compare(y.ReducedLabel, x.ReducedLabel, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedBy":
                        res = System.String.Compare(y.CreatedBy, x.CreatedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        res = System.DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "ModifiedBy":
                        res = System.String.Compare(y.ModifiedBy, x.ModifiedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        res = System.DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "LastUpdate":
                        res = System.DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;
                }
            }
            return res;
        }
        #endregion 
    }
}
