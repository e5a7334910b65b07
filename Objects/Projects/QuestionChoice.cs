/*
 * Describes one choice of a form question. It holds the stored columns (codes, label, precision,
 * defaults, analysis codes, audit stamps) and screen-only state such as CSS classes, selection
 * flags, position numbers and width. Text fields start as empty strings rather than null, and the
 * insert builder calls Replace directly on several of them, so those must not be set to null.
 * QuestionChoiceGetRequestData and QuestionChoiceGetRequestHeader return matching value and column
 * lists for an SQL insert. FormDataChoice inherits all of this and adds a patient's answer.
 */
using System;

namespace Objects.Projects
{
    /// <summary>
    /// Summary description for QuestionChoice
    /// </summary>
    [Serializable]
    public class QuestionChoice
    {
        private string _questionCode="";
        /// <summary>
        /// SequenceChoice is an int, but it is written into the insert as a quoted literal.
        /// </summary>
        private int _sequenceChoice;
        private string _choiceCode="";
        private string _choiceLabel="";
        /// <summary>
        /// Holds "1" when the choice takes a precision text; PrecisionFlag reads and writes this
        /// code.
        /// </summary>
        private string _precisionFlagCode="";
        private string _precisionLabel="";
        private string _defaultValue="";
        private string _defaultPrecisionValue="";
        private string _analysisLinksCode="";
        private string _userAnalysisCode="";
        private DateTime _createdDate;
        private string _createdBy = "";
        private DateTime _modifiedDate;
        private string _modifiedBy = "";
        private DateTime _lastUpdate;
        
        /// <summary>
        /// CSS class names start empty and are not part of the insert lists.
        /// </summary>
        private string P_questionChoice_TextBoxCssClass = "";              
        private string P_questionChoice_LabelCssClass = "";                
        private string P_questionChoice_DropDownListCssClass = "";         
        private string P_questionChoice_CheckBoxCssClass = "";             
        private string P_questionChoice_PrecisionCssClass = "";            
        /// <summary>
        /// The id fields and every member below are left out of the insert lists.
        /// </summary>
        private int P_questionChoiceId;

        //not db fields variables
        private bool P_modifiedChoice;
        private bool _flag;
        private string _userAnalysisLabel = "";
        private string _analysisLinksLabel = "";
        private string _precisionFlagLabel = "";
        private bool _precision;
        private string _questionLabel = "";
        private string _precisionValue = "";
        private bool _selected;
        private bool _allSelected;
        private bool _checked;
        /// <summary>
        /// Backing field for Width; the getter overwrites it whenever the label is non-empty.
        /// </summary>
        private System.Web.UI.WebControls.Unit _width;
        private bool _isValidatedFlag;
        /// <summary>
        /// Position numbers that ChoiceId joins into one key. They start at 0.
        /// </summary>
        private int _sequenceArea;
        private int _questionNum;
        private int _choiceNum;
        private bool _defaultSelectedFlag;
        private bool _selectedFlag;
        private bool _analysisLinksFlag;
        private bool _userAnalysisFlag;
       
        

        public QuestionChoice()
        {
        }
                
        public string QuestionCode
        {
            get { return _questionCode; }
            set { _questionCode = value; }
        }
        
        public int SequenceChoice
        {
            get { return _sequenceChoice; }
            set { _sequenceChoice = value; }
        }
        
        public string ChoiceCode
        {
            get { return _choiceCode; }
            set { _choiceCode = value; }
        }
        
        
        public string ChoiceLabel
        {
            get { return _choiceLabel; }
            set { _choiceLabel = value; }
        }
        
        public string PrecisionFlagCode
        {
            get { return _precisionFlagCode; }
            set { _precisionFlagCode = value; }
        }
        
        public string PrecisionLabel
        {
            get { return _precisionLabel; }
            set { _precisionLabel = value; }
        }
        
        public string DefaultValue
        {
            get { return _defaultValue; }
            set { _defaultValue = value; }
        }
        
        public string DefaultPrecisionValue
        {
            get { return _defaultPrecisionValue; }
            set { _defaultPrecisionValue = value; }
        }
        
        public string AnalysisLinksCode
        {
            get { return _analysisLinksCode; }
            set { _analysisLinksCode = value; }
        }
        
        public string UserAnalysisCode
        {
            get { return _userAnalysisCode; }
            set { _userAnalysisCode = value; }
        }
        
        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }
        
        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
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
        
        public string P_QuestionChoice_TextBoxCssClass
        {
            get { return P_questionChoice_TextBoxCssClass; }
            set { P_questionChoice_TextBoxCssClass = value; }
        }

        public string P_QuestionChoice_LabelCssClass
        {
            get { return P_questionChoice_LabelCssClass; }
            set { P_questionChoice_LabelCssClass = value; }
        }

        public string P_QuestionChoice_DropDownListCssClass
        {
            get { return P_questionChoice_DropDownListCssClass; }
            set { P_questionChoice_DropDownListCssClass = value; }
        }

        public string P_QuestionChoice_CheckBoxCssClass
        {
            get { return P_questionChoice_CheckBoxCssClass; }
            set { P_questionChoice_CheckBoxCssClass = value; }
        }

        public string P_QuestionChoice_PrecisionCssClass
        {
            get { return P_questionChoice_PrecisionCssClass; }
            set { P_questionChoice_PrecisionCssClass = value; }
        }
        public int P_QuestionChoiceId
        {
            get { return P_questionChoiceId; }
            set { P_questionChoiceId = value; }
        }
                
        #region not db fields

        public string UserAnalysisLabel
        {
            get { return _userAnalysisLabel; }
            set { _userAnalysisLabel = value; }
        }

        public string AnalysisLinksLabel
        {
            get { return _analysisLinksLabel; }
            set { _analysisLinksLabel = value; }
        }

        public string PrecisionFlagLabel
        {
            get { return _precisionFlagLabel; }
            set { _precisionFlagLabel = value; }
        }

        /// <summary>
        /// Maps "1" to true and anything else, including "" and "0", to false. Setting it writes
        /// "1" or "0", so writing false turns "" into "0".
        /// </summary>
        public bool PrecisionFlag
        {
            get { if (this.PrecisionFlagCode == "1")
                        return true;
                  else
                        return false; }
            set { if (value == true)
                this.PrecisionFlagCode = "1";
            else
                this.PrecisionFlagCode = "0";
            }
        }

        public bool P_ModifiedChoice
        {
            get { return P_modifiedChoice; }
            set { P_modifiedChoice = value; }
        }

        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }

        public bool Checked
        {
            get { return _checked; }
            set { _checked = value; }
        }

        public bool AllSelected
        {
            get { return _allSelected; }
            set { _allSelected = value; }
        }

        public bool Precision
        {
            get { return _precision; }
            set { _precision = value; }
        }

        public bool DefaultSelectedFlag
        {
            get { return _defaultSelectedFlag; }
            set { _defaultSelectedFlag = value; }
        }

        public bool SelectedFlag
        {
            get { return _selectedFlag; }
            set { _selectedFlag = value; }
        }

        public string QuestionLabel
        {
            get { return _questionLabel; }
            set { _questionLabel = value; }
        }

        public bool IsValidatedFlag
        {
            get { return _isValidatedFlag; }
            set { _isValidatedFlag = value; }
        }

        public int SequenceArea
        {
            get { return _sequenceArea; }
            set { _sequenceArea = value; }
        }

        public int QuestionNum
        {
            get { return _questionNum; }
            set { _questionNum = value; }
        }

        public int ChoiceNum
        {
            get { return _choiceNum; }
            set { _choiceNum = value; }
        }
        
        /// <summary>
        /// Joins the area, question and choice numbers with '|'. Area 2, question 5 and choice 3
        /// give "2|5|3", and a fresh object gives "0|0|0".
        /// </summary>
        public string ChoiceId
        {
            get
            {
                if (!string.IsNullOrEmpty(_sequenceArea.ToString()) && !string.IsNullOrEmpty(_questionNum.ToString()) && !string.IsNullOrEmpty(_choiceNum.ToString()))
                    return _sequenceArea.ToString() + "|" + _questionNum.ToString() + "|" + _choiceNum;
                else
                    return "";
            }
        }

        public bool Selected
        {
            get { return _selected; }
            set { _selected = value; }
        }

        /// <summary>
        /// A non-empty label sets the width to 13 pixels per character and replaces any value set
        /// earlier; "Oui" (3 characters) gives 39px. The value passed to the setter is returned
        /// only when the label is empty or null.
        /// </summary>
        public System.Web.UI.WebControls.Unit Width
        {
            get { if (!string.IsNullOrEmpty(_choiceLabel))
                _width = System.Web.UI.WebControls.Unit.Pixel(_choiceLabel.Length * 13);
                return _width;
            }
            set { _width = value; }
        }

        public string PrecisionValue
        {
            get { return _precisionValue; }
            set { _precisionValue = value; }
        }

        public bool AnalysisLinksFlag
        {
            get { return _analysisLinksFlag; }
            set { _analysisLinksFlag = value; }
        }

        public bool UserAnalysisFlag
        {
            get { return _userAnalysisFlag; }
            set { _userAnalysisFlag = value; }
        }
        #endregion

        #region requests data and header

        /// <summary>
        /// Produces 15 literals in the order of QuestionChoiceGetRequestHeader, so both lists must
        /// change together. Single quotes are doubled, so l'eau becomes 'l''eau'. The current user
        /// name fills CreatedBy and ModifiedBy, and GetDate() stamps the three date columns on the
        /// database server. It needs a live HttpContext with a user.
        /// </summary>
        public string QuestionChoiceGetRequestData()
        {
            return "'" + EscapeQuotes(QuestionCode) + "','" +
                                SequenceChoice + "','" +
                                EscapeQuotes(ChoiceCode) + "','" +
                                ChoiceLabel.Replace("'", "''") + "','" +
                                EscapeQuotes(PrecisionFlagCode) + "','" +
                                PrecisionLabel.Replace("'", "''") + "','" +
                                DefaultValue.Replace("'", "''") + "','" +
                                DefaultPrecisionValue.Replace("'", "''") + "','" +
                                EscapeQuotes(AnalysisLinksCode) + "','" +
                                EscapeQuotes(UserAnalysisCode) + "','" +
                                EscapeQuotes(System.Web.HttpContext.Current.User.Identity.Name) + "',GetDate(),'" +
                                EscapeQuotes(System.Web.HttpContext.Current.User.Identity.Name) + "',GetDate(),GetDate()";
        }

        /// <summary>
        /// Doubles single quotes and maps null to an empty string. It is private, so FormDataChoice
        /// keeps its own copy.
        /// </summary>
        private static string EscapeQuotes(string value)
        {
            return value == null ? "" : value.Replace("'", "''");
        }

        /// <summary>
        /// Column names in the same order as the values above. Unlike the FormDataChoice header,
        /// this list has no leading or trailing space.
        /// </summary>
        public string QuestionChoiceGetRequestHeader()
        {
            return "QuestionCode," +
                    "SequenceChoice," +
                    "ChoiceCode," +
                    "ChoiceLabel," +
                    "PrecisionFlagCode," +
                    "PrecisionLabel," +
                    "DefaultValue," +
                    "DefaultPrecisionValue," +
                    "AnalysisLinksCode," +
                    "UserAnalysisCode," +
                    "CreatedBy," +
                    "CreatedDate," +
                    "ModifiedBy," +
                    "ModifiedDate," +
                    "LastUpdate";
           
        }

        /// <summary>
        /// Returns true when any of the four codes differs from "0". An empty string counts as
        /// different, so a fresh object with its defaults returns true. It returns false only when
        /// all four are "0".
        /// </summary>
        public bool QuestionChoiceHaveAdvancedSetting()
        {
            if (AnalysisLinksCode != "0" || UserAnalysisCode != "0" || PrecisionFlagCode != "0" || DefaultValue != "0")
                return true;
            else
                return false;
        }
        #endregion

    }
}
