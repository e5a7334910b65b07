/*
 * Orders Treatment objects for a sort by one named property and a direction string, both fixed
 * when the instance is built and read on each Compare call the sort makes. Text properties are
 * compared case-insensitively with the invariant culture, while Orderdep is compared as a number.
 * An unrecognised column falls back to TreatmentLabel, so a pair never compares equal just because
 * the column name is unknown.
 */
using System;
using System.Collections.Generic;
using System.Collections;

namespace Objects.Commun
{
    public class TreatmentCollection : IComparer<Treatment>
    {
        private string _sortColumn;
        private string _sortDirection;

        /// <summary>
        /// Leaves both settings null. The direction test then fails, so the order is descending,
        /// and a switch on a null string goes to default. This instance therefore sorts by
        /// TreatmentLabel from Z to A.
        /// </summary>
        public TreatmentCollection()
        {
        }

        /// <summary>
        /// The direction comes first and the column second. Only the exact text "Ascending" gives
        /// ascending order; any other text, including "Descending", gives descending order.
        /// </summary>
        public TreatmentCollection(string sortDirection, string sortColumn)
        {
            this._sortColumn = sortColumn;
            this._sortDirection = sortDirection;
        }

        public int Compare(Treatment x, Treatment y)
        {
            int retVal = 0;
            if (this._sortDirection == System.Web.UI.WebControls.SortDirection.Ascending.ToString())
            {
                switch(this._sortColumn)
                {
                    case "ModuleCode":
                        retVal = string.Compare(x.ModuleCode, y.ModuleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TreatmentCode":
                        retVal = string.Compare(x.TreatmentCode, y.TreatmentCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModuleLabel":
                        retVal = string.Compare(x.ModuleLabel, y.ModuleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TreatmentLabel":
                        retVal = string.Compare(x.TreatmentLabel, y.TreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ThemeLabel":
                         retVal = string.Compare(x.ThemeLabel, y.ThemeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ThemeCode":
                        retVal = string.Compare(x.ThemeCode, y.ThemeCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DefaultViewLabel":
                        retVal = string.Compare(x.DefaultViewLabel, y.DefaultViewLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Compared as numbers, so Orderdep 2 sorts before 10. A text comparison of "2"
                    // and "10" would put 10 first.
                    case "Orderdep":
                        int n = x.Orderdep;
                        // Formatting an int and parsing it back gives the same int, so the result
                        // equals comparing x.Orderdep with y.Orderdep directly.
                        int a = int.Parse(n.ToString());
                        retVal =  a.CompareTo(y.Orderdep);
                        break;
                    // Any other column name, null included, sorts by TreatmentLabel.
                    default:
                        retVal = string.Compare(x.TreatmentLabel, y.TreatmentLabel, StringComparison.InvariantCultureIgnoreCase );
                        break;
                }
            }
            else
            {
                // Reached for any direction other than the exact text "Ascending". Each comparison
                // takes y before x, which reverses the sign: Orderdep 2 against 10 now gives a
                // positive value, so 10 comes first.
                switch (this._sortColumn)
                {
                    case "ModuleCode":
                        retVal = string.Compare(y.ModuleCode, x.ModuleCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TreatmentCode":
                        retVal = string.Compare(y.TreatmentCode, x.TreatmentCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModuleLabel":
                        retVal = string.Compare(y.ModuleLabel, x.ModuleLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "TreatmentLabel":
                        retVal = string.Compare(y.TreatmentLabel, x.TreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ThemeLabel":
                        retVal = string.Compare(y.ThemeLabel, x.ThemeLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ThemeCode":
                        retVal = string.Compare(y.ThemeCode, x.ThemeCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "DefaultViewLabel":
                        retVal = string.Compare(y.DefaultViewLabel, x.DefaultViewLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Orderdep":
                        int n = y.Orderdep;
                        retVal = int.Parse(n.ToString()).CompareTo(x.Orderdep);
                        break;
                    // The fallback is reversed too, so an unknown or null column sorts
                    // TreatmentLabel from Z to A.
                    default:
                        retVal = string.Compare(y.TreatmentLabel, x.TreatmentLabel, StringComparison.InvariantCultureIgnoreCase);
                        break;
                }
            }
            return retVal;
        }

    }
}
