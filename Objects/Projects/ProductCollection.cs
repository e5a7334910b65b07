/*
 * Orders Product objects by one named text column, as an IComparer<Product> that can be passed to
 * List<Product>.Sort. The constructor fixes a direction string and a column name. Compare then
 * picks the ascending or descending branch and compares that one property of both products
 * case-insensitively with the invariant culture. Each branch ends in a default case, so any
 * unmatched column sorts by ProductCode.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    #region Product Collection

    /// <summary>
    /// Collection of Product 
    /// </summary>
    public class ProductCollection : IComparer<Product>
    {
        /// <summary>
        /// Matched exactly and case-sensitively. A null or unknown name takes the default case and
        /// sorts by ProductCode, so the comparer never leaves every pair equal.
        /// </summary>
        private string _sortColumn;
        /// <summary>
        /// Only "Ascending", the name of SortDirection.Ascending, selects ascending order; every
        /// other value, null included, sorts descending.
        /// </summary>
        private string _sortDirection;
        /// <summary>
        /// ProductCollection object constructor
        /// </summary>
        /// <param name="sortDirection">string ("Ascending", "Descending")</param>
        /// <param name="sortColumn">string name of the sorting column name</param>
        public ProductCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// Compare method, for sorting 
        /// </summary>
        /// <param name="x">Product</param>
        /// <param name="y">Product</param>
        /// <returns>int</returns>
        public int Compare(Product x, Product y)
        {
            // Every path assigns this, because both switches end in a default case.
            int result = 0;
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProductCode":
                        // Codes compare as text, so "P10" sorts before "P9". A null code sorts
                        // before any non-null one.
                        result = string.Compare(x.ProductCode, y.ProductCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // ChimicalLabel and ChemicalName are two different properties; each is its own
                    // column, and neither breaks ties for the other.
                    case "ChimicalLabel":
                        result = string.Compare(x.ChimicalLabel, y.ChimicalLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProductLabel":
                        result = string.Compare(x.ProductLabel, y.ProductLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TherapeuticClass1Label":
                        result = string.Compare(x.TherapeuticClass1Label, y.TherapeuticClass1Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TherapeuticClass2Label":
                        result = string.Compare(x.TherapeuticClass2Label, y.TherapeuticClass2Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CompetitorFlagLabel":
                        result = string.Compare(x.CompetitorFlagLabel, y.CompetitorFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChemicalName":
                        result = string.Compare(x.ChemicalName, y.ChemicalName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LaboratoryLabel":
                        result = string.Compare(x.LaboratoryLabel, y.LaboratoryLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "IsNotChoiceFlagLabel":
                        result = string.Compare(x.IsNotChoiceFlagLabel, y.IsNotChoiceFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;

                    // For example, a column of "Unknown" or null matches no case and lands here,
                    // giving ascending ProductCode order.
                    default:
                        result = string.Compare(x.ProductCode, y.ProductCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                // The case list must match the ascending switch. The cases appear in a different
                // order here, which has no effect because each string case is matched by value.
                switch (_sortColumn)
                {
                    case "ProductCode":
                        // Descending swaps the arguments. With x "a" and y "B", this compares "B"
                        // to "a" and returns a positive value, so "B" comes first.
                        result = string.Compare(y.ProductCode, x.ProductCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ProductLabel":
                        result = string.Compare(y.ProductLabel, x.ProductLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChimicalLabel":
                        result = string.Compare(y.ChimicalLabel, x.ChimicalLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TherapeuticClass1Label":
                        result = string.Compare(y.TherapeuticClass1Label, x.TherapeuticClass1Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TherapeuticClass2Label":
                        result = string.Compare(y.TherapeuticClass2Label, x.TherapeuticClass2Label, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CompetitorFlagLabel":
                        result = string.Compare(y.CompetitorFlagLabel, x.CompetitorFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChemicalName":
                        result = string.Compare(y.ChemicalName, x.ChemicalName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LaboratoryLabel":
                        result = string.Compare(y.LaboratoryLabel, x.LaboratoryLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "IsNotChoiceFlagLabel":
                        result = string.Compare(y.IsNotChoiceFlagLabel, x.IsNotChoiceFlagLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    default:
                        // The fallback is reversed too, so an unknown column gives descending
                        // ProductCode order.
                        result = string.Compare(y.ProductCode, x.ProductCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            // Only the sign matters, so callers should test the result against zero.
            return result;
        }
    }

    #endregion
}
