
/*
 * Holds one row of values as a plain mutable container: a quantity, two float cost totals,
 * fourteen string fields, an image byte array and fourteen int fields. Every property reads and
 * writes its own private backing field with no validation, conversion or side effects, so values
 * are kept exactly as assigned. Nothing links the fields to each other, and any meaning given to
 * the numbered fields comes from whoever fills and reads the object.
 */
namespace Objects.Editions
{
    /// <summary>
    /// Built with the implicit parameterless constructor, so before assignment the int fields are
    /// 0, the float totals 0.0, and every string and the image are null; readers should expect null
    /// rather than empty strings for fields never set.
    /// </summary>
    public class EditionData
    {
        private int _quantite;
        /// <summary>
        /// Stored as given; negative values are accepted because the setter does no range check.
        /// </summary>
        public int Quantite
        {
            get { return _quantite; }
            set { _quantite = value; }
        }
        /// <summary>
        /// CoutTotalHM and CoutTotalAM are independent: setting one never updates or derives the
        /// other, so a caller that changes a cost must set both itself.
        /// </summary>
        private float _couttotalhorsmarkup;
        public float CoutTotalHM
        {
            get { return _couttotalhorsmarkup; }
            set { _couttotalhorsmarkup = value; }
        }
        /// <summary>
        /// Single-precision float, so large totals lose exactness: for example 16777217 cannot be
        /// held and reads back as 16777216.
        /// </summary>
        private float _couttotalavecmarkup;
        public float CoutTotalAM
        {
            get { return _couttotalavecmarkup; }
            set { _couttotalavecmarkup = value; }
        }
        /// <summary>
        /// DataField1 to DataField14 share the same shape: an unset field is null, while an
        /// assigned empty string is kept as empty, so the two cases stay distinguishable.
        /// </summary>
        private string _dataField1;
        public string DataField1
        {
            get { return _dataField1; }
            set { _dataField1 = value; }
        }
        private string _dataField2;
        public string DataField2
        {
            get { return _dataField2; }
            set { _dataField2 = value; }
        }
        private string _dataField3;
        public string DataField3
        {
            get { return _dataField3; }
            set { _dataField3 = value; }
        }
        private string _dataField4;
        public string DataField4
        {
            get { return _dataField4; }
            set { _dataField4 = value; }
        }
        private string _dataField5;
        public string DataField5
        {
            get { return _dataField5; }
            set { _dataField5 = value; }
        }
        private string _dataField6;
        public string DataField6
        {
            get { return _dataField6; }
            set { _dataField6 = value; }
        }
        private string _dataField7;
        public string DataField7
        {
            get { return _dataField7; }
            set { _dataField7 = value; }
        }
        private string _dataField8;
        public string DataField8
        {
            get { return _dataField8; }
            set { _dataField8 = value; }
        }
        private string _dataField9;
        public string DataField9
        {
            get { return _dataField9; }
            set { _dataField9 = value; }
        }
        private string _dataField10;
        public string DataField10
        {
            get { return _dataField10; }
            set { _dataField10 = value; }
        }
        private string _dataField11;
        public string DataField11
        {
            get { return _dataField11; }
            set { _dataField11 = value; }
        }
        private string _dataField12;
        public string DataField12
        {
            get { return _dataField12; }
            set { _dataField12 = value; }
        }
        private string _dataField13;
        public string DataField13
        {
            get { return _dataField13; }
            set { _dataField13 = value; }
        }
        private string _dataField14;
        public string DataField14
        {
            get { return _dataField14; }
            set { _dataField14 = value; }
        }
        /// <summary>
        /// The setter keeps the array reference itself, so later changes to the caller's array show
        /// through Image, and changes made through Image reach the caller's array.
        /// </summary>
        private byte[] _image;
        public byte[] Image
        {
            get { return _image; }
            set { _image = value; }
        }

        /// <summary>
        /// IntDataField1 to IntDataField14 default to 0, so an unset field cannot be told apart
        /// from one deliberately set to 0.
        /// </summary>
        private int _intDataField1;
        public int IntDataField1
        {
            get { return _intDataField1; }
            set { _intDataField1 = value; }
        }
        private int _intDataField2;
        public int IntDataField2
        {
            get { return _intDataField2; }
            set { _intDataField2 = value; }
        }
        private int _intDataField3;
        public int IntDataField3
        {
            get { return _intDataField3; }
            set { _intDataField3 = value; }
        }
        private int _intDataField4;
        public int IntDataField4
        {
            get { return _intDataField4; }
            set { _intDataField4 = value; }
        }
        private int _intDataField5;
        public int IntDataField5
        {
            get { return _intDataField5; }
            set { _intDataField5 = value; }
        }
        private int _intDataField6;
        public int IntDataField6
        {
            get { return _intDataField6; }
            set { _intDataField6 = value; }
        }
        private int _intDataField7;
        public int IntDataField7
        {
            get { return _intDataField7; }
            set { _intDataField7 = value; }
        }
        private int _intDataField8;
        public int IntDataField8
        {
            get { return _intDataField8; }
            set { _intDataField8 = value; }
        }
        private int _intDataField9;
        public int IntDataField9
        {
            get { return _intDataField9; }
            set { _intDataField9 = value; }
        }
        private int _intDataField10;
        public int IntDataField10
        {
            get { return _intDataField10; }
            set { _intDataField10 = value; }
        }
        private int _intDataField11;
        public int IntDataField11
        {
            get { return _intDataField11; }
            set { _intDataField11 = value; }
        }

        private int _intDataField12;
        public int IntDataField12
        {
            get { return _intDataField12; }
            set { _intDataField12 = value; }
        }

        private int _intDataField13;
        public int IntDataField13
        {
            get { return _intDataField13; }
            set { _intDataField13 = value; }
        }

        /// <summary>
        /// Last of the int fields; the numbering matches the string fields, with fourteen of each.
        /// </summary>
        private int _intDataField14;
        public int IntDataField14
        {
            get { return _intDataField14; }
            set { _intDataField14 = value; }
        }
    }
}
