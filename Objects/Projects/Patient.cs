/*
 * Holds one patient's record within a project as plain fields exposed through get/set properties.
 * It covers identity, coded attributes with labels, clinical and programme dates, break, stop and
 * end-of-programme flags, quantities, and creation and change tracking. Values are stored exactly
 * as assigned, with no checks or links between related fields. The derived *Label properties turn
 * DateTime fields into short date strings in the current culture, and some of them return an empty
 * string for certain dates. SortDirection and SortColumn carry default sort settings alongside the
 * data.
 */
using System;
using System.Linq;

namespace Objects.Projects
{
    /// <summary>
    /// Created empty by its parameterless constructor and filled by property assignment. Every
    /// DateTime field starts at DateTime.MinValue (01/01/0001) and every string field starts at
    /// null until set.
    /// </summary>
    public class Patient
    {
        #region attributes

        /// <summary>
        /// Starts false; only the Flag property reads or changes it.
        /// </summary>
        private bool _flag = false;
        private string _projectCode;
        private string _patientCode;
        private string _name;
        private string _firstName;
        /// <summary>
        /// Read by both BirthDate and BirthDateLabel, so setting BirthDate also changes the label.
        /// </summary>
        private DateTime _birtDate;
        private string _familySituationCode;
        private string _familySituationLabel;
        private string _sexCode;
        private string _sexLabel;
        private DateTime _hospitalizationDate;
        private DateTime _deseaseDate;
        private string _activityFlagCode;
        private string _activityFlagLabel;
        /// <summary>
        /// Stored and returned unchanged; this class applies no masking or encoding to it.
        /// </summary>
        private string _confidentialData;
        private DateTime _inscriptionDate;
        private string _signFlagCode;
        private string _signFlagLabel;
        private string _breakFlagCode;
        private string _breakFlagLabel;
        private DateTime _breakDate;
        private string _breakSubject;
        /// <summary>
        /// Written only by the BreakDateLabel setter. The BreakDateLabel getter builds its text
        /// from _breakDate instead.
        /// </summary>
        private string _breakDateLabel;
        /// <summary>
        /// Written only by the StopDateLabel setter. The StopDateLabel getter builds its text from
        /// _stopDate.
        /// </summary>
        private string _stopDateLabel;
        private string _addressComplete;
        private DateTime _beginTreatementDate;
        private string _securityFlagCode;
        private string _securityFlagLabel;
        /// <summary>
        /// Kept as a string, not a DateTime, so it is returned exactly as assigned, with no date
        /// formatting or blanking.
        /// </summary>
        private string _nextFollowUpDate;
        private string _stopFlagCode;
        private string _stopFlagLabel;
        private DateTime _stopDate;
        private string _stopCode;
        private string _stopLabel;
        private string _lastValidateFormCode;
        private string _lastValidateFormLabel;
        /// <summary>
        /// The quantity fields are plain ints that start at 0. Nothing here keeps them consistent
        /// with one another; for example, TotalPrescriptionQuantity is not derived from
        /// LastPrescriptionQuantity.
        /// </summary>
        private int _lastPrescriptionQuantity;
        private int _totalPrescriptionQuantity;
        private int _totalOfferedQuantity;
        private int _nextOfferedQuantity;
        private int _neededOfferedQuantity;
        private int _bayedQuantity;
        private DateTime _returnDate;
        private string _statusCode;
        private string _statusLabel;
        private DateTime _dateEndOfProgramm;
        /// <summary>
        /// Written only by the DateEndOfProgrammLabel setter; that property's getter formats
        /// _dateEndOfProgramm.
        /// </summary>
        private string _dateEndOfProgrammLabel;
        private string _endOfProgrammFlagCode;
        private string _endOfProgrammFlagLabel;
        private DateTime _createdDate;
        private string _createdBy;
        private DateTime _modifiedDate;
        private string _modifiedBy;
        private DateTime _lastUpdate;
        #endregion
        
       

        /// <summary>
        /// Wraps the public field _sortDirection, so code can change the direction through either
        /// name.
        /// </summary>
        public string SortDirection { get { return _sortDirection; } set { _sortDirection = value; } }
        public string SortColumn { get { return _sortColumn; } set { _sortColumn = value; }}
        
        /// <summary>
        /// Defaults to "Ascending", the same text that SortDirection.Ascending.ToString() returns.
        /// The comparers in Objects.Commun test for this text to choose ascending order; any other
        /// value makes them sort descending.
        /// </summary>
        public string _sortDirection = "Ascending";
        /// <summary>
        /// Defaults to "PatientCode". The name is only held as text; nothing in this class sorts by
        /// it.
        /// </summary>
        private string _sortColumn = "PatientCode";

        #region Constructor

        /// <summary>
        /// Sets nothing beyond the field initialisers: Flag is false, SortDirection is "Ascending"
        /// and SortColumn is "PatientCode".
        /// </summary>
        public Patient()
        {
            
        }
        #endregion

        #region Properties
        public bool Flag
        {
            get
            {
                return _flag;
            }
            set
            {
                _flag = value;
            }
        }

        public string ProjectCode
        {
            get
            {
                return _projectCode;
            }
            set
            {
                _projectCode = value;
            }
        }

        public string PatientCode
        {
            get
            {
                return _patientCode;
            }
            set
            {
                _patientCode = value;
            }
        }

        public string Name
        {
            get
            {
                return _name;
            }

            set
            {
                _name = value;
            }
        }
        public string FirstName
        {
            get
            {
                return _firstName;
            }

            set
            {
                _firstName = value;
            }
        }

        public DateTime BirthDate
        {
            get
            {
                return _birtDate;
            }

            set
            {
                _birtDate = value;
            }
        }

        /// <summary>
        /// Uses the current culture's short date pattern and never blanks a value. An unset
        /// BirthDate therefore prints as the first day of year 1, for example 01/01/0001.
        /// </summary>
        public string BirthDateLabel
        {
            get
            {
                return _birtDate.ToShortDateString();
            }
        }


        /// <summary>
        /// Like the other code and label pairs, the code and the label are separate fields. Setting
        /// one leaves the other unchanged, so callers must assign both.
        /// </summary>
        public string FamilySituationCode
        {
            get
            {
                return _familySituationCode;
            }

            set
            {
                _familySituationCode = value;
            }
        }

        public string FamilySituationLabel
        {
            get
            {
                return _familySituationLabel;
            }

            set
            {
                _familySituationLabel = value;
            }
        }

        public string SexCode
        {
            get
            {
                return _sexCode;
            }

            set
            {
                _sexCode = value;
            }
        }

        public string SexLabel
        {
            get
            {
                return _sexLabel;
            }

            set
            {
                _sexLabel = value;
            }
        }

        public DateTime HospitalizationDate
        {
            get
            {
                return _hospitalizationDate;
            }

            set
            {
                _hospitalizationDate = value;
            }
        }

        public String HospitalizationDateLabel
        {
            get
            {
                // Returns an empty string when the formatted date contains the text "2040", such
                // as any date in year 2040 under the usual short date patterns. The default date
                // 01/01/0001 is still shown here, unlike in BreakDateLabel.
                if (HospitalizationDate.ToShortDateString().Contains("2040"))
                    return "";
                else
                    return _hospitalizationDate.ToShortDateString();
                
            }
        }

        public DateTime DeseaseDate
        {
            get
            {
                return _deseaseDate;
            }

            set
            {
                _deseaseDate = value;
            }
        }

        public string DeseaseDateLabel
        {
            get
            {
                // Same rule as HospitalizationDateLabel: a formatted date that contains "2040"
                // gives an empty string, while the default date 01/01/0001 is still shown.
                if (_deseaseDate.ToShortDateString().Contains("2040"))
                    return "";
                else
                    return _deseaseDate.ToShortDateString();
            }
        }

        public string ActivityFlagCode
        {
            get
            {
                return _activityFlagCode;
            }

            set
            {
                _activityFlagCode = value;
            }
        }

        public string ActivityFlagLabel
        {
            get
            {
                return _activityFlagLabel;
            }

            set
            {
                _activityFlagLabel = value;
            }
        }

        public string ConfidentialData
        {
            get
            {
                return _confidentialData;
            }

            set
            {
                _confidentialData = value;
            }
        }

        public DateTime InscriptionDate
        {
            get
            {
                return _inscriptionDate;
            }

            set
            {
                _inscriptionDate = value;
            }
        }

        public string InscriptionDateLabel
        {
            get
            {
                // Not blanked, so an unset InscriptionDate shows the default date 01/01/0001.
                return _inscriptionDate.ToShortDateString();
            }
        }

        public string SignFlagCode
        {
            get
            {
                return _signFlagCode;
            }

            set
            {
                _signFlagCode = value;
            }
        }

        public string SignFlagLabel
        {
            get
            {
                return _signFlagLabel;
            }

            set
            {
                _signFlagLabel = value;
            }
        }

        public string BreakFlagCode
        {
            get
            {
                return _breakFlagCode;
            }

            set
            {
                _breakFlagCode = value;
            }
        }

        public string BreakFlagLabel
        {
            get
            {
                return _breakFlagLabel;
            }

            set
            {
                _breakFlagLabel = value;
            }
        }

        public DateTime BreakDate
        {
            get
            {
                return _breakDate;
            }

            set
            {
                _breakDate = value;
            }
        }

        public string NextFollowUpDate
        {
            get
            {
                return _nextFollowUpDate;
            }

            set
            {
                _nextFollowUpDate = value;
            }
        }

        public string BreakDateLabel
        {
            get
            {
                // Blanks two cases. The first is an exact match of the formatted text with
                // "01/01/2040", which happens only when the current culture writes dates as
                // dd/MM/yyyy or MM/dd/yyyy. The second is any text containing "0001", which
                // catches the unset default date. Other dates in 2040, such as 15/03/2040, are
                // still shown, unlike in HospitalizationDateLabel.
                if (_breakDate.ToShortDateString() == "01/01/2040" || _breakDate.ToShortDateString().Contains("0001"))
                    return "";
                else
                    return _breakDate.ToShortDateString();

            }
            // Stores into _breakDateLabel, which the getter does not read. Assigning here
            // therefore does not change what BreakDateLabel returns.
            set { _breakDateLabel = value; }
        }

        public string BreakSubject
        {
            get
            {
                return _breakSubject;
            }

            set
            {
                _breakSubject = value;
            }
        }

        public string StopFlagCode
        {
            get
            {
                return _stopFlagCode;
            }

            set
            {
                _stopFlagCode = value;
            }
        }

        public string StopFlagLabel
        {
            get
            {
                return _stopFlagLabel;
            }

            set
            {
                _stopFlagLabel = value;
            }
        }

        public DateTime StopDate
        {
            get
            {
                return _stopDate;
            }

            set
            {
                _stopDate = value;
            }
        }

        public string StopDateLabel
        {
            get
            {
                // Applies the same two blanking tests as BreakDateLabel, to _stopDate: the exact
                // text "01/01/2040", or any text containing "0001".
                if (_stopDate.ToShortDateString() == "01/01/2040" || _stopDate.ToShortDateString().Contains("0001"))
                    return "";
                else
                    return _stopDate.ToShortDateString();

            }
            // Stores into _stopDateLabel only; the getter above still derives its text from
            // _stopDate.
            set { _stopDateLabel = value; }
        }

        public string StopCode
        {
            get
            {
                return _stopCode;
            }

            set
            {
                _stopCode = value;
            }
        }

        public string StopLabel
        {
            get
            {
                return _stopLabel;
            }

            set
            {
                _stopLabel = value;
            }
        }

        public string LastValidateFormCode
        {
            get
            {
                return _lastValidateFormCode;
            }

            set
            {
                _lastValidateFormCode = value;
            }
        }

        public string LastValidateFormLabel
        {
            get
            {
                return _lastValidateFormLabel;
            }

            set
            {
                _lastValidateFormLabel = value;
            }
        }

        public int LastPrescriptionQuantity
        {
            get
            {
                return _lastPrescriptionQuantity;
            }

            set
            {
                _lastPrescriptionQuantity = value;
            }
        }

        public int TotalPrescriptionQuantity
        {
            get
            {
                return _totalPrescriptionQuantity;
            }

            set
            {
                _totalPrescriptionQuantity = value;
            }
        }

        public int TotalOfferedQuantity
        {
            get
            {
                return _totalOfferedQuantity;
            }

            set
            {
                _totalOfferedQuantity = value;
            }
        }

        public int NextOfferedQuantity
        {
            get
            {
                return _nextOfferedQuantity;
            }
            set
            {
                _nextOfferedQuantity = value;
            }
        }

        public int NeededOfferedQuantity
        {
            get
            {
                return _neededOfferedQuantity;
            }
            set
            {
                _neededOfferedQuantity = value;
            }
        }

        public int BayedQuantity
        {
            get
            {
                return _bayedQuantity;
            }

            set
            {
                _bayedQuantity = value;
            }
        }

        public string AddressComplete
        {
            get
            {
                return _addressComplete;
            }

            set
            {
                _addressComplete = value;
            }
        }

        public DateTime BeginTreatementDate
        {
            get
            {
                return _beginTreatementDate;
            }

            set
            {
                _beginTreatementDate = value;
            }
        }

        public string BeginTreatementDateLabel
        {
            get
            {
                // Not blanked, so an unset BeginTreatementDate shows the default date 01/01/0001.
                return _beginTreatementDate.ToShortDateString();
            }
        }

        public string SecurityFlagCode
        {
            get
            {
                return _securityFlagCode;
            }

            set
            {
                _securityFlagCode = value;
            }
        }

        public string SecurityFlagLabel
        {
            get
            {
                return _securityFlagLabel;
            }

            set
            {
                _securityFlagLabel = value;
            }
        }

        /// <summary>
        /// Has no label property, so a caller that formats it must handle the default 01/01/0001
        /// itself.
        /// </summary>
        public DateTime ReturnDate
        {
            get
            {
                return _returnDate;
            }

            set
            {
                _returnDate = value;
            }
        }

        public string StatusCode
        {
            get
            {
                return _statusCode;
            }

            set
            {
                _statusCode = value;
            }
        }

        public string StatusLabel
        {
            get
            {
                return _statusLabel;
            }

            set
            {
                _statusLabel = value;
            }
        }

        public DateTime DateEndOfProgramm
        {
            get { return _dateEndOfProgramm; }
            set { _dateEndOfProgramm = value; }
        }

        public string DateEndOfProgrammLabel
        {
            get
            {
                // Same tests as BreakDateLabel, applied to _dateEndOfProgramm: blanked for the
                // exact text "01/01/2040" or for any text containing "0001".
                if (_dateEndOfProgramm.ToShortDateString() == "01/01/2040" || _dateEndOfProgramm.ToShortDateString().Contains("0001"))
                    return "";
                else
                    return _dateEndOfProgramm.ToShortDateString();
            }
            // Stores into _dateEndOfProgrammLabel only, so what the getter returns is unchanged.
            set { _dateEndOfProgrammLabel = value; }
        }

        public string EndOfProgrammFlagCode
        {
            get { return _endOfProgrammFlagCode; }
            set { _endOfProgrammFlagCode = value; }
        }

        public string EndOfProgrammFlagLabel
        {
            get { return _endOfProgrammFlagLabel; }
            set { _endOfProgrammFlagLabel = value; }
        }

        /// <summary>
        /// CreatedDate, ModifiedDate and LastUpdate change only when a caller sets them. Nothing
        /// here stamps them when other properties change, and LastUpdate is kept apart from
        /// ModifiedDate.
        /// </summary>
        public DateTime CreatedDate
        {
            get
            {
                return _createdDate;
            }

            set
            {
                _createdDate = value;
            }
        }

        public string CreatedBy
        {
            get
            {
                return _createdBy;
            }

            set
            {
                _createdBy = value;
            }
        }

        public DateTime ModifiedDate
        {
            get
            {
                return _modifiedDate;
            }

            set
            {
                _modifiedDate = value;
            }
        }

        public string ModifiedBy
        {
            get
            {
                return _modifiedBy;
            }

            set
            {
                _modifiedBy = value;
            }
        }

        public DateTime LastUpdate
        {
            get
            {
                return _lastUpdate;
            }

            set
            {
                _lastUpdate = value;
            }
        }
        #endregion
    }
}
