/*
 * Describes one product as plain properties over private fields. These cover its code and label,
 * two therapeutic classes as code/label pairs, a competitor flag, the chimical code and label plus
 * a chemical name, a laboratory, an IsNotChoice flag, a boolean marker and audit fields. Flags are
 * kept as code and label strings, not booleans. Setters store values unchanged, so a pair can
 * disagree if only one side is set. The product also carries its own sort settings, which default
 * to column "ProductLabel" and direction "Ascending".
 */
using System;
using Objects.Projects;

namespace Objects.Projects
{
    /// <summary>
    /// Built with the parameterless constructor and filled through setters. Unset strings are null,
    /// Flag is false and dates are DateTime.MinValue.
    /// </summary>
    public class Product
    {
        #region Contructeur
        public Product()
        { }
        #endregion

        #region Propriétés

        /// <summary>
        /// Boolean marker with no logic in this class.
        /// </summary>
        private bool _flag;
        private string _productCode;       
        private string _productLabel;
        /// <summary>
        /// Class 1 and class 2 are two separate code/label pairs, and nothing orders or links them.
        /// </summary>
        private string _therapeuticClass1Code;
        private string _therapeuticClass1Label;
        private string _therapeuticClass2Code;
        private string _therapeuticClass2Label;
        /// <summary>
        /// The flag value is stored as a text code plus a label, so callers compare the code string
        /// rather than a bool.
        /// </summary>
        private string _competitorFlagCode;
        private string _competitorFlagLabel;
        /// <summary>
        /// ChimicalCode, ChimicalLabel and ChemicalName are three independent strings; none is
        /// derived from another.
        /// </summary>
        private string _chimicalCode;
        private string _chimicalLabel;    
        private string _chemicalName;   
        private string _laboratoryCode;
        private string _laboratoryLabel;
        /// <summary>
        /// Another code/label flag pair, set independently in the same way as the competitor flag.
        /// </summary>
        private string _isNotChoiceFlagCode;
        private string _isNotChoiceFlagLabel;     
        /// <summary>
        /// Each date stays DateTime.MinValue until assigned; setting one does not touch the others.
        /// </summary>
        private DateTime _createdDate;
        private DateTime _modifiedDate;
        private string _createdBy;
        private string _modifiedBy;
        private DateTime _lastUpdate;

        public bool Flag
        {
            set
            {
                _flag = value;
            }
            get
            {
                return _flag;
            }
        }

        public string ProductCode
        {
            set
            {
                _productCode = value;
            }
            get
            {
                return _productCode;
            }
        }

        public string ProductLabel
        {
            set
            {
                _productLabel = value;
            }
            get
            {
                return _productLabel;
            }
        }

        public string TherapeuticClass1Code
        {
            set
            {
                _therapeuticClass1Code = value;
            }
            get
            {
                return _therapeuticClass1Code;
            }
        }

        public string TherapeuticClass1Label
        {
            set
            {
                _therapeuticClass1Label = value;
            }
            get
            {
                return _therapeuticClass1Label;
            }
        }

        public string TherapeuticClass2Code
        {
            set
            {
                _therapeuticClass2Code = value;
            }
            get
            {
                return _therapeuticClass2Code;
            }
        }

        public string TherapeuticClass2Label
        {
            set
            {
                _therapeuticClass2Label = value;
            }
            get
            {
                return _therapeuticClass2Label;
            }
        }

        public string CompetitorFlagCode
        {
            set
            {
                _competitorFlagCode = value;
            }
            get
            {
                return _competitorFlagCode;
            }
        }

        public string CompetitorFlagLabel
        {
            set
            {
                _competitorFlagLabel = value;
            }
            get
            {
                return _competitorFlagLabel;
            }
        }

        public string ChimicalCode
        {
            set
            {
                _chimicalCode = value;
            }
            get
            {
                return _chimicalCode;
            }
        }

        public string ChimicalLabel
        {
            set
            {
                _chimicalLabel = value;
            }
            get
            {
                return _chimicalLabel;
            }
        }

        public string ChemicalName
        {
            set
            {
                _chemicalName = value;
            }
            get
            {
                return _chemicalName;
            }
        }

        public string LaboratoryCode
        {
            set
            {
                _laboratoryCode = value;
            }
            get
            {
                return _laboratoryCode;
            }
        }

        public string LaboratoryLabel
        {
            set
            {
                _laboratoryLabel = value;
            }
            get
            {
                return _laboratoryLabel;
            }
        }

        public string IsNotChoiceFlagCode
        {
            set
            {
                _isNotChoiceFlagCode = value;
            }
            get
            {
                return _isNotChoiceFlagCode;
            }
        }

        public string IsNotChoiceFlagLabel
        {
            set
            {
                _isNotChoiceFlagLabel = value;
            }
            get
            {
                return _isNotChoiceFlagLabel;
            }
        }

        public string CreatedBy
        {
            set
            {
                _createdBy = value;
            }

            get
            {
                return _createdBy;
            }
        }

        public string ModifiedBy
        {
            set
            {
                _modifiedBy = value;
            }

            get
            {
                return _modifiedBy;
            }
        }

        public DateTime CreatedDate
        {
            set
            {
                _createdDate = value;
            }
            get
            {
                return _createdDate;
            }
        }

        public DateTime ModifiedDate
        {
            set
            {
                _modifiedDate = value;
            }
            get
            {
                return _modifiedDate;
            }
        }

        public DateTime LastUpdate
        {
            set
            {
                _lastUpdate = value;
            }
            get
            {
                return _lastUpdate;
            }
        }

        /// <summary>
        /// This property is declared before its backing field, which C# allows. The field
        /// initializer still runs when the object is built, so a new Product reports "Ascending".
        /// </summary>
        public string SortDirection
        {
            set
            {
                _sortDirection = value;
            }
            get
            {
                return _sortDirection;
            }
        }
    
        /// <summary>
        /// Public field, so it can be written directly as well as through SortDirection; both paths
        /// share one value.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Default sort column; it names the ProductLabel property.
        /// </summary>
        private string _sortColumn = "ProductLabel";

        /// <summary>
        /// Plain string, with no check that it names a real property.
        /// </summary>
        public string SortColumn
        {
            set
            {
                _sortColumn = value;
            }
            get
            {
                return _sortColumn;
            }
        }

        #endregion
    }
}
