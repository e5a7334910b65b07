/*
 * Orders ProductComposition items by one of seven columns, with the column and the direction fixed
 * by the constructor. Only the exact text "Ascending" keeps x first; any other direction, null
 * included, swaps the arguments and sorts descending. Labels and user names compare
 * case-insensitively under the invariant culture, dates compare with DateTime.Compare, and an
 * unknown column name returns 0 for every pair.
 */
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    public class ProductCompositionCollection : IComparer<ProductComposition>
    {
        /// <summary>
        /// Matched case-sensitively against the case labels, so an unknown name makes every pair
        /// tie.
        /// </summary>
        private string _sortColumn;
        private string _sortDirection;
        /// <summary>
        /// Constructeur
        /// </summary>
        /// <param name="sortDirection">Direction de tri</param>
        /// <param name="sortColumn">Colonne sur laquelle s'effectue le tri </param>
        public ProductCompositionCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }

        /// <summary>
        /// A negative result puts x first, a positive one puts y first, and 0 is a tie. A null item
        /// throws once one of its fields is read.
        /// </summary>
        public int Compare(ProductComposition x, ProductComposition y)
        {
            int k = 0;
            // Matches the enum member name exactly, so "ascending" in lower case sorts descending.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                switch (_sortColumn)
                {
                    case "ProductLabel":
                        // Null labels sort first here, and labels that differ only in case tie.
                        k = string.Compare(x.ProductLabel, y.ProductLabel, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChimicalLabel":
                        k = string.Compare(x.ChimicalLabel, y.ChimicalLabel, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // Ticks alone decide the order, and DateTimeKind is ignored.
                        k = System.DateTime.Compare(x.CreatedDate, y.CreatedDate);
                        break;
                    case "CreatedBy":
                        k = string.Compare(x.CreatedBy, y.CreatedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        k = System.DateTime.Compare(x.ModifiedDate, y.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        k = string.Compare(x.ModifiedBy, y.ModifiedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        k = System.DateTime.Compare(x.LastUpdate, y.LastUpdate);
                        break;
                }
            }
            else
            {
                // Same seven columns as the ascending switch, with y first. Keep both lists in
                // step when adding a column.
                switch (_sortColumn)
                {
                    case "ProductLabel":
                        k = string.Compare(y.ProductLabel, x.ProductLabel, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ChimicalLabel":
                        k = string.Compare(y.ChimicalLabel, x.ChimicalLabel, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        k = System.DateTime.Compare(y.CreatedDate, x.CreatedDate);
                        break;
                    case "CreatedBy":
                        k = string.Compare(y.CreatedBy, x.CreatedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        k = System.DateTime.Compare(y.ModifiedDate, x.ModifiedDate);
                        break;
                    case "ModifiedBy":
                        k = string.Compare(y.ModifiedBy, x.ModifiedBy, System.StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        // The latest LastUpdate comes first.
                        k = System.DateTime.Compare(y.LastUpdate, x.LastUpdate);
                        break;

                }
            }
            // A result of 0 means either a tie or an unmatched column name.
            return k;
        }
    }
}
