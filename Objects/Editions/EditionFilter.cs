/*
 * Describes one filter as a label, a value, an ExportDataType and a flag. Each of the four
 * constructors assigns all four fields directly rather than calling another constructor.
 */
using System;

namespace Objects.Editions
{
    public class EditionFilter
    {
        private string _fieldLabel;
        public string FieldLabel
        {
            get { return _fieldLabel; }
            set { _fieldLabel = value; }
        }
        private string _filterValue;
        public string FilterValue
        {
            get { return _filterValue; }
            set { _filterValue = value; }
        }
        private ExportDataType _fieldDataType;
        public ExportDataType FieldDataType
        {
            get { return _fieldDataType; }
            set { _fieldDataType = value; }
        }
        private bool _isField;
        public bool IsField
        {
            get { return _isField; }
            set { _isField = value; }
        }

        /// <summary>
        /// Defaults: new EditionFilter("Name") gives FilterValue "", FieldDataType String and
        /// IsField true.
        /// </summary>
        public EditionFilter(string fieldLabel)
        {
            _fieldLabel = fieldLabel;
            _filterValue = "";
            _fieldDataType = ExportDataType.String;
            _isField = true;
        }
        /// <summary>
        /// A null filterValue is stored as null, not replaced by the empty string that the
        /// one-argument constructor uses.
        /// </summary>
        public EditionFilter(string fieldLabel, string filterValue)
        {
            _fieldLabel = fieldLabel;
            _filterValue = filterValue;
            _fieldDataType = ExportDataType.String;
            _isField = true;
        }
        public EditionFilter(string fieldLabel, string filterValue, ExportDataType filterDataType)
        {
            _fieldLabel = fieldLabel;
            _filterValue = filterValue;
            _fieldDataType = filterDataType;
            _isField = true;
        }
        /// <summary>
        /// Only this overload lets IsField start as false; every other constructor sets it to true,
        /// though the property setter can change it later.
        /// </summary>
        public EditionFilter(string fieldLabel, string filterValue, ExportDataType filterDataType, bool isField)
        {
            _fieldLabel = fieldLabel;
            _filterValue = filterValue;
            _fieldDataType = filterDataType;
            _isField = isField;
        }
    }
}
