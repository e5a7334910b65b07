/*
 * Orders `Document` lists by `PatientCode` or `Name`, using a direction and column fixed at
 * construction. The comparison ignores case and uses the invariant culture.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI.WebControls;

namespace Objects.Projects
{
    /// <summary>
    /// Classe regroupant les régles de tri d'une liste de documents
    /// </summary>
    public class DocumentCollection : IComparer<Document>
    {
        #region Variables
        string _sortColumn;
        string _sortDirection;
        #endregion

        #region Constructeurs
        // Comparaison des éléments de la liste
        public DocumentCollection(string sortDirection, string sortColumn)
        {
            _sortColumn = sortColumn;
            _sortDirection = sortDirection;
        }
        #endregion

        #region Méthodes
        // Gestion du tri dans la liste
        public int Compare(Document x, Document y)
        {
            int comparaison = 0;
            // Only the exact text "Ascending" gives ascending order. Any other direction string,
            // null included, sorts descending.
            if (_sortDirection == SortDirection.Ascending.ToString())
            {
                // Tri Ascending
                switch (_sortColumn)
                {
                    // An unknown column name matches no case, so `Compare` returns 0 and the order
                    // is left unchanged.
                    case "PatientCode":
                        // Ignoring case, "abc" and "ABC" compare equal. A null value sorts before
                        // any string.
                        comparaison = string.Compare(x.PatientCode, y.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Name":
                        comparaison = string.Compare(x.Name, y.Name, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            else
            {
                // Tri Descending
                switch (_sortColumn)
                {
                    case "PatientCode":
                        // Descending order swaps `x` and `y` instead of negating the result.
                        comparaison = string.Compare(y.PatientCode, x.PatientCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Name":
                        comparaison = string.Compare(y.Name, x.Name, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            return comparaison;
        }
        #endregion
    }
}
