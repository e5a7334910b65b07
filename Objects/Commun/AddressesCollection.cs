/*
 * Orders Addresses records for a sort by one property, picked by its column name, in a direction
 * given as text. Compare reads the two fields set once by the constructor, takes the reversed or
 * the straight branch, and then runs the single case for that column. No other state is shared, so
 * one instance can serve a whole sort.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Web;

namespace Objects.Commun
{
    /// <summary>
    /// Comparer for sorting Addresses by a named column in a direction given as text. An unknown
    /// column name leaves every pair equal.
    /// </summary>
    public class AddressesCollection : IComparer<Addresses>
    {
        /// <summary>
        /// Matched by a switch on exact, case-sensitive text. "city" matches no case, so every pair
        /// compares as 0.
        /// </summary>
        string _sortColumn;
        /// <summary>
        /// Any value other than "Descending", such as "Ascending", null or "", gives ascending
        /// order.
        /// </summary>
        string _sortDirection;

        /// <summary>
        /// Direction comes first and column second.
        /// </summary>
        public AddressesCollection(string sortDirection, string sortColumn)
        {
            // Passing the arguments in field order instead, as ("City", "Descending"), stores
            // "Descending" as the column. That matches no case, so every comparison returns 0 and
            // nothing is ordered by City.
            _sortColumn = sortColumn;
            // Neither field changes after construction, so each pair gets the same answer for the
            // whole sort.
            _sortDirection = sortDirection;
        }
        /// <summary>
        /// A negative result puts x first. Take ascending on City with x "paris" and y "Lyon":
        /// ignoring case, "lyon" is less than "paris", so the result is positive and Lyon comes
        /// first. The descending branch swaps the operands, so Paris comes first. Only one column
        /// is compared, so rows with equal values tie at 0 with no second key.
        /// </summary>
        public int Compare(Addresses x, Addresses y)
        {
            int returnValue = 0;

            // Only the exact text "Descending" takes this branch, where y is compared to x. Any
            // other value takes the else branch, where x is compared to y.
            if (_sortDirection == System.Web.UI.WebControls.SortDirection.Descending.ToString())
            {
                switch (_sortColumn)
                {
                    case "FieldName":
                        // Case-insensitive invariant comparison, and a null sorts before any
                        // string. Postal codes and phones compare as text, so "10" sorts before
                        // "9".
                        returnValue = String.Compare(y.FieldName, x.FieldName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FieldCode":
                        returnValue = String.Compare(y.FieldCode, x.FieldCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AdrCode":
                        returnValue = String.Compare(y.AdrCode, x.AdrCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CorporateName":
                        returnValue = String.Compare(y.CorporateName, x.CorporateName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Address":
                        returnValue = String.Compare(y.Address, x.Address, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Country":
                        returnValue = String.Compare(y.Country, x.Country, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Governorship":
                        returnValue = String.Compare(y.Governorship, x.Governorship, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // Values that differ only in letter case tie, so "Paris" and "PARIS" return 0.
                    // Accents still count.
                    case "City":
                        returnValue = String.Compare(y.City, x.City, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorCode":
                        returnValue = String.Compare(y.GeographicalSectorCode, x.GeographicalSectorCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PostalCode":
                        returnValue = String.Compare(y.PostalCode, x.PostalCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Phone":
                        returnValue = String.Compare(y.Phone, x.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Fax":
                        returnValue = String.Compare(y.Fax, x.Fax, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Email":
                        returnValue = String.Compare(y.Email, x.Email, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "WebSite":
                        returnValue = String.Compare(y.WebSite, x.WebSite, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // The date is converted to text and parsed back before comparing. This
                        // depends on the current culture reading back its own format.
                        returnValue = DateTime.Parse(y.CreatedDate.ToString()).CompareTo(DateTime.Parse(x.CreatedDate.ToString()));
                        break;
                    case "CreatedBy":
                        returnValue = String.Compare(y.CreatedBy, x.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        // If the property holds a DateTime, its default text form has no fractions
                        // of a second. So 10:00:00.100 and 10:00:00.900 on the same day both read
                        // back as 10:00:00 and compare equal.
                        returnValue = DateTime.Parse(y.ModifiedDate.ToString()).CompareTo(DateTime.Parse(x.ModifiedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        returnValue = String.Compare(y.ModifiedBy, x.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        // Text that DateTime.Parse cannot read makes it throw. The exception
                        // leaves Compare and stops the sort.
                        returnValue = DateTime.Parse(y.LastUpdate.ToString()).CompareTo(DateTime.Parse(x.LastUpdate.ToString()));
                        break;
                }
            }
            else
            {
                // Mirror of the first branch with the operands swapped. Add any new column to
                // both.
                switch (_sortColumn)
                {
                    case "FieldName":
                        // The comparison is culture-aware, not ordinal. In the invariant culture
                        // "Émile" sorts before "Fabre", whereas an ordinal comparison would put É
                        // after F.
                        returnValue = String.Compare(x.FieldName, y.FieldName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "FieldCode":
                        returnValue = String.Compare(x.FieldCode, y.FieldCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "AdrCode":
                        returnValue = String.Compare(x.AdrCode, y.AdrCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    // String.Compare ranks null below every string, even "", so a record with a
                    // null name comes ahead of one with an empty name.
                    case "CorporateName":
                        returnValue = String.Compare(x.CorporateName, y.CorporateName, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Address":
                        returnValue = String.Compare(x.Address, y.Address, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Country":
                        returnValue = String.Compare(x.Country, y.Country, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Governorship":
                        returnValue = String.Compare(x.Governorship, y.Governorship, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "City":
                        returnValue = String.Compare(x.City, y.City, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "GeographicalSectorCode":
                        returnValue = String.Compare(x.GeographicalSectorCode, y.GeographicalSectorCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "PostalCode":
                        returnValue = String.Compare(x.PostalCode, y.PostalCode, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Phone":
                        returnValue = String.Compare(x.Phone, y.Phone, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Fax":
                        returnValue = String.Compare(x.Fax, y.Fax, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "Email":
                        returnValue = String.Compare(x.Email, y.Email, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "WebSite":
                        returnValue = String.Compare(x.WebSite, y.WebSite, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "CreatedDate":
                        // Earlier dates sort first here, while the descending branch above puts
                        // the latest first.
                        returnValue = DateTime.Parse(x.CreatedDate.ToString()).CompareTo(DateTime.Parse(y.CreatedDate.ToString()));
                        break;
                    case "CreatedBy":
                        returnValue = String.Compare(x.CreatedBy, y.CreatedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "ModifiedDate":
                        returnValue = DateTime.Parse(x.ModifiedDate.ToString()).CompareTo(DateTime.Parse(y.ModifiedDate.ToString()));
                        break;
                    case "ModifiedBy":
                        returnValue = String.Compare(x.ModifiedBy, y.ModifiedBy, StringComparison.InvariantCultureIgnoreCase);
                        break;
                    case "LastUpdate":
                        // This uses the same text round trip as the other date columns, so the
                        // same parse failure and loss of fractions of a second apply.
                        returnValue = DateTime.Parse(x.LastUpdate.ToString()).CompareTo(DateTime.Parse(y.LastUpdate.ToString()));
                        break;
                }
            }


            // 0 when the column is not one of the listed names.
            return returnValue;
        }
    
    }
}
