/*
 * Holds one geographical sector's data as plain get/set properties over private fields, with no
 * validation or other logic. Besides a code, a label, IMS, ETMS and audit fields, it carries its
 * own sort settings, which default to column "Label" and direction "Ascending".
 */
using System;
using Objects.Projects;

namespace Objects.Projects
{
    /// <summary>
    /// Built with the parameterless constructor and filled through setters. Until set, strings are
    /// null, Flag is false and each DateTime is DateTime.MinValue.
    /// </summary>
    public class GeographicalSector
    {
        #region Constructeur

        /// <summary>
        /// Constructeur par défaut
        /// </summary>
        public GeographicalSector()
        { }
        #endregion

        #region Propriétés

        /// <summary>
        /// Boolean marker; nothing in this class reads or changes it.
        /// </summary>
        private bool _flag;
        private string _sectorCode;

        private string _label;

        private string _ims;

        private string _etms;

        private string _createdBy;
        private DateTime _createdDate;
        private string _modifiedBy;
        private DateTime _modifiedDate;
        private DateTime _lastUpdate;

        /// <summary>
        /// This field is public and SortDirection also reads and writes it, so both routes change
        /// one value. "Ascending" is the exact text the comparers in this namespace test for with
        /// ==; they treat any other spelling as descending.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Default sort column; it names the Label property. No check ensures that a value set
        /// later names a real property.
        /// </summary>
        private string _sortColumn = "Label";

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

        public string SectorCode
        {
            set
            {
                _sectorCode = value;
            }
            get
            {
                return _sectorCode;
            }
        }

        public string Label
        {
            set
            {
                _label = value;
            }
            get
            {
                return _label;
            }
        }

        /// <summary>
        /// IMS and ETMS are independent strings, stored exactly as given.
        /// </summary>
        public string IMS
        {
            set
            {
                _ims = value;
            }

            get
            {
                return _ims;
            }
        }

        public string ETMS
        {
            set
            {
                _etms = value;
            }

            get
            {
                return _etms;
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

        /// <summary>
        /// CreatedDate, ModifiedDate and LastUpdate are separate values. Setting one never updates
        /// the others, and none is filled in automatically.
        /// </summary>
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
        #endregion
    }
}
