/*
 * Holds one product-to-chemical composition link: product code and label, chemical code and label,
 * a flag and audit fields. It also stores a sort direction and sort column pair that defaults to
 * ascending by ProductLabel; the pair is only stored and returned here, and nothing in this class
 * reads it to order anything.
 */
using System;
using System.Data.SqlClient;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Objects
{
    namespace Projects
    {
        public class ProductComposition
        {
            private bool _flag;
            private string _productCode;
            private string _productLabel;
            private string _chimicalCode;
            private string _chimicalLabel;
            private DateTime _createdDate;
            private string _createdBy;
            private DateTime _modifiedDate;
            private string _modifiedBy;
            private DateTime _lastUpdate;

            /// <summary>
            /// Defaults come from the field initialisers below, "Ascending" and "ProductLabel";
            /// both are plain strings, so any text assigned is kept exactly as given.
            /// </summary>
            public string SortDirection
            {
                get { return _sortDirection; }
                set { _sortDirection = value; }
            }
            public string SortColumn
            {
                get { return _sortColumn; }
                set { _sortColumn = value; }
            }
            /// <summary>
            /// The enum's ToString gives the member name, so this field starts as the text
            /// "Ascending", the same form the comparers in this namespace test their direction
            /// string against.
            /// </summary>
            public string _sortDirection = System.Web.UI.WebControls.SortDirection.Ascending.ToString();
            private string _sortColumn = "ProductLabel";

            public ProductComposition()
            {
            }
            public bool Flag
            {
                set { _flag = value; }
                get { return _flag; }
            }

            public string ProductCode
            {
                set { _productCode = value; }
                get { return _productCode; }
            }
            public string ProductLabel
            {
                set { _productLabel = value; }
                get { return _productLabel; }
            }
            public string ChimicalCode
            {
                set { _chimicalCode = value; }
                get { return _chimicalCode; }
            }
            public string ChimicalLabel
            {
                set { _chimicalLabel = value; }
                get { return _chimicalLabel; }
            }
            /// <summary>
            /// Audit dates have no initialiser and read DateTime.MinValue until assigned.
            /// </summary>
            public DateTime CreatedDate
            {
                get { return _createdDate; }
                set { _createdDate = value; }
            }
            public string CreatedBy
            {
                set { _createdBy = value; }
                get { return _createdBy; }
            }
            public DateTime ModifiedDate
            {
                get { return _modifiedDate; }
                set { _modifiedDate = value; }
            }
            public string ModifiedBy
            {
                get { return _modifiedBy; }
                set { _modifiedBy = value; }
            }
            public DateTime LastUpdate
            {
                get { return _lastUpdate; }
                set { _lastUpdate = value; }
            }
        }
    }
}
