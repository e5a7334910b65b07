/*
 * Models a question as a list of its answer choices plus its own codes, labels, audit values and
 * display settings. Saving sends one SQL batch that replaces the question row and its choice rows,
 * with choices joined by INSERT ... SELECT ... UNION ALL. Cloning first allocates a new code from
 * a counter and copies it into every choice. Choices can also be loaded by running the question's
 * own query text, then found, tested, swapped and sorted. Reading P_ControleChoiceName maps the
 * response type and disposition codes to a control kind, setting the data type and check type as
 * it goes.
 */
namespace Objects.Projects
{
    using System;
    using System.Collections.Generic;
    using System.Configuration;
    using System.Data;
    using System.Data.SqlClient;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Each element is a FormDataChoice. Code allocation and saving overwrite each affected
    /// element's QuestionCode with this question's code, which keeps the choices in step with their
    /// question.
    /// </summary>
    [Serializable]
    public class Question : List<FormDataChoice>
    {
        /// <summary>
        /// Empty is the ninth member, so its value is 8. Label and Choice_hourDate are aliases with
        /// that same value and cannot be told apart from Empty at run time.
        /// </summary>
        public enum ControleChoiceName
        {
            Choice_CheckBox,
            Choice_RadioButton,
            Choice_DropDown,
            Choice_TextBoxDosage,
            Choice_TextBox,
            Choice_Boolean,
            Choice_MulticriteriaSearch,
            Choice_Calendar,
            Empty,
            Label = Empty,
            Choice_hourDate = Empty
        }

        /// <summary>
        /// EQ and Code equal ChoiceCode, while LIKE and Undetermined equal ChoiceLabel. The find
        /// and exist methods test only these two values, so LIKE still asks for an exact label
        /// match.
        /// </summary>
        public enum CritereaSearch
        {
            ChoiceCode,
            ChoiceLabel,
            EQ = ChoiceCode,
            Code = ChoiceCode,
            LIKE = ChoiceLabel,
            Undetermined = ChoiceLabel
        }

        /// <summary>
        /// Only two distinct values exist; every other name aliases Simple (0) or Multiple (1).
        /// </summary>
        public enum EnumExtendCheckType
        {
            Simple = 0,
            Multiple = 1,
            ShowChecked = Multiple,
            checkbox = Multiple,
            RadioButton = Simple,
            CheckBox = Multiple
        }

        public enum EnumExtendRepeatDirection
        {
            Horizontal = 0,
            Vertical = 1,
            Horizontal_layout_rectangle_to_text = Horizontal,
            Vertical_Layout_circle_to_text = Vertical
        }

        /// <summary>
        /// There are three distinct values, and each later name equals Numerique, TextCourt or
        /// TextLong. For instance, Date and Numeric are the same value.
        /// </summary>
        public enum ResponseDataType
        {
            Numerique,
            TextCourt,
            TextLong,
            R_Long = Numerique,
            R_String = TextCourt,
            R_TextArea = TextLong,
            Date = Numerique,
            Alphanumeric = TextCourt,
            Memo = TextLong,
            Numeric = Numerique,
            String = TextCourt,
            TextArea = TextLong
        }

        private int _displayedResponseNumber;

        private bool _flag;

        private string _projectCode = "";

        private string _questionCode = "";

        /// <summary>
        /// Starting as "" matters here: QuestionGetRequestData calls Replace on QuestionLabel and
        /// QuestionRequest directly, which works until a caller sets either one to null.
        /// </summary>
        private string _questionLabel = "";

        private string _questionRequest = "";

        private string _responseTypeCode = "";

        private string _questionNatureCode = "";

        private string _selectedCode = "";

        private string _defaultSelectedCode = "";

        private string _questionDispositionCode = "";

        private string _questionTypeCode = "";

        private string _associatedTreatmentCode = "";

        /// <summary>
        /// Unlike the other code strings, this one starts null. SqlEscape passes null through and
        /// string concatenation treats it as empty, so an unset value is written as ''.
        /// </summary>
        private string _requiredResponseCode;

        private string _createdBy = "";

        private DateTime _createdDate;

        private string _modifiedBy = "";

        private DateTime _modifiedDate;

        private DateTime _lastUpdate;

        // Fields
        private int P_questionId;

        private bool P_expanded;

        private bool P_viewQuestionLabel;

        private EnumExtendRepeatDirection P_orientationCode;

        /// <summary>
        /// Within this class, only the P_ControleChoiceName getter writes this field besides its
        /// own property setter.
        /// </summary>
        private ResponseDataType P_responseDataType;

        private EnumExtendCheckType P_checkType;

        private string P_questionCssClass = "";

        private string _projectLabel = "";

        private string _responseTypeLabel = "";

        private string _questionNatureLabel = "";

        private string _questionDispositionLabel = "";

        private string _questionTypeLabel = "";

        private string _associatedTreatmentLabel = "";

        /// <summary>
        /// This public field is also exposed through SortedDirection. It starts as "Ascending".
        /// </summary>
        public string _sortedDirection = "Ascending";

        private string _sortColumn = "QuestionCode";

        private string _requiredResponseLabel;

        public Question()
        {
        }

        /// <summary>
        /// Doubles every single quote so a value can sit inside a quoted SQL literal; for example,
        /// O'Neil becomes O''Neil. Null is returned as null.
        /// </summary>
        protected static string SqlEscape(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// Returns a separate object from BLL.ProjectManager.QuestionsGet for this question code
        /// and the profile's Culture value. This instance itself is not updated.
        /// </summary>
        public Question QuestionInstance()
        {
            return
                BLL.ProjectManager.QuestionsGet("QuestionCode", QuestionCode,
                                                HttpContext.Current.Profile["Culture"].ToString());
        }

        /// <summary>
        /// Returns eighteen values in the order of QuestionGetRequestHeader's columns, so the two
        /// must change together. QuestionLabel and QuestionRequest use Replace instead of
        /// SqlEscape, so neither may be null. DisplayedResponseNumber is the only value written
        /// without quotes.
        /// </summary>
        public string QuestionGetRequestData()
        {
            return  "'" + SqlEscape(ProjectCode) + "'" + 
                    ",'" + SqlEscape(QuestionCode)+ "'" +
                    ",'" + QuestionLabel.Replace("'", "''") + "'" +
                    ",'" + QuestionRequest.Replace("'", "''") + "'" +
                    ",'" + SqlEscape(ResponseTypeCode) + "'" +
                    ",'" + SqlEscape(QuestionNatureCode) + "'" +
                    ",'" + SqlEscape(SelectedCode) + "'" +
                    ",'" + SqlEscape(DefaultSelectedCode) + "'" +
                    ",'" + SqlEscape(QuestionDispositionCode) + "'" +
                    "," + DisplayedResponseNumber +
                    ",'" + SqlEscape(QuestionTypeCode) + "'" +
                    ",'" + SqlEscape(AssociatedTreatmentCode) + "'" +
                    ",'" + SqlEscape(RequiredResponseCode) + "'" +
                    ",'" + SqlEscape(HttpContext.Current.User.Identity.Name) + "'" +
                    ",GetDate()" + 
                    ",'" + SqlEscape(HttpContext.Current.User.Identity.Name) + "'" +
                    ",GetDate()" + 
                    ",GetDate()";
        }

        public string QuestionGetRequestHeader()
        {
            return
                " ProjectCode,QuestionCode,QuestionLabel,QuestionRequest,ResponseTypeCode,QuestionNatureCode,SelectedCode,DefaultSelectedCode,QuestionDispositionCode" +
                ",DisplayedResponseNumber,QuestionTypeCode,AssociatedTreatmentCode" +
                ",RequiredResponseCode" +
                ",CreatedBy,CreatedDate,ModifiedBy,ModifiedDate,LastUpdate ";
        }

        /// <summary>
        /// Builds one batch and sends it in a single provider call. The batch deletes the question
        /// row with this code, inserts it afresh, deletes all its choice rows, and then may append
        /// an insert for choices.
        /// </summary>
        public void QuestionInsert()
        {
            string _Request;

            _Request = 
                        " Delete from BELVONIA_Questions Where QuestionCode='" + SqlEscape(QuestionCode) + "' " + 
                        " INSERT INTO BELVONIA_Questions (" + QuestionGetRequestHeader()  + ") VALUES ( " + QuestionGetRequestData() + " )" +
                        " Delete From BELVONIA_QuestionChoices Where QuestionCode='" + SqlEscape(QuestionCode) +"' "
                        ;    


            // Response type "8" sends the batch as it stands, so its choice rows are deleted and
            // none are written back.
            if (ResponseTypeCode == "8")            //Critére de recherche à choix multiples
            {
                Privetec.Providers.ProjectProvider.Instance.QuestionsInsert("Insert", _Request,
                                                                            HttpContext.Current.User.Identity.Name);
                return;
            }

            // A question with no choices gets one placeholder choice with an empty label, empty
            // defaults and a code allocated from the CHOICECODE counter. The placeholder stays in
            // the list after saving, so a second save does not allocate again.
            if (Count == 0)
            {
                FormDataChoice _FormDataChoice = new FormDataChoice();

                _FormDataChoice.QuestionCode = QuestionCode;
                _FormDataChoice.ChoiceLabel = "";
                _FormDataChoice.ChoiceCode =
                    BLL.CommunManager.CountersAllocNum("CHOICECODE").ToString();
                _FormDataChoice.UserAnalysisCode = "0";
                _FormDataChoice.AnalysisLinksCode = "0";
                _FormDataChoice.DefaultPrecisionValue = "";
                _FormDataChoice.PrecisionFlagCode = "0";
                _FormDataChoice.PrecisionLabel = "";
                _FormDataChoice.DefaultValue = "";

                Add(_FormDataChoice);
            }

            if (Count != 0)
            {
                //Initialisation du IF pour que les choix soient insérés
                if (QuestionNatureCode == "1")
                {
                    // Nature "1" writes every choice, taking the column list from the first one.
                    // UNION ALL goes only between selects; for example, three choices give INSERT
                    // INTO ... (columns) Select a UNION ALL Select b UNION ALL Select c.
                    _Request = _Request + " INSERT INTO BELVONIA_QuestionChoices (" + this[0].QuestionChoiceGetRequestHeader() +
                               ")";
                    for (int i = 0; i < Count; i++)
                    {
                        // Each written choice takes this question's code before its values are
                        // built.
                        this[i].QuestionCode = QuestionCode;
                        _Request = _Request + " Select " + this[i].QuestionChoiceGetRequestData();
                        if (i < Count - 1)
                            _Request = _Request + " UNION ALL ";
                    }
                }
                else if (QuestionNatureCode == "2")
                {
                    // Nature "2" writes only choices that report an advanced setting. The header
                    // goes before the first such choice and UNION ALL before each later one, so if
                    // none qualify, no choice insert is appended. Any other nature code writes no
                    // choice rows, although the batch has already deleted them.
                    bool _FirstRecord = true;

                    for (int i = 0; i < Count; i++)
                    {
                        if (this[i].QuestionChoiceHaveAdvancedSetting())
                        {
                            if (_FirstRecord == true)
                            {
                                _FirstRecord = false;
                                _Request = _Request + " INSERT INTO BELVONIA_QuestionChoices (" +
                                           this[i].QuestionChoiceGetRequestHeader() + ")";
                            }
                            else
                                _Request = _Request + " UNION ALL ";

                            this[i].QuestionCode = QuestionCode;
                            _Request = _Request + " Select " + this[i].QuestionChoiceGetRequestData();
                        }
                    }
                }
            }

            Privetec.Providers.ProjectProvider.Instance.QuestionsInsert("Insert", _Request,
                                                                        HttpContext.Current.User.Identity.Name);
        }

        /// <summary>
        /// Passes the caller's mode and this question's code to the provider; no other field is
        /// sent.
        /// </summary>
        public void QuestionDelete(string mode)
        {
            Privetec.Providers.ProjectProvider.Instance.QuestionsDelete(mode, QuestionCode);
        }

        public string QuestionClone()
        {
            Question _ObjectClone = new Question();
            // MemberwiseClone is shallow. The copy shares the list's internal storage and the same
            // choice objects, so the code allocation below also rewrites QuestionCode on this
            // instance's choices.
            _ObjectClone = (Question) this.MemberwiseClone();
            // The new code must come before QuestionInsert. Saving first deletes rows by
            // QuestionCode, so keeping the old code would replace this question's rows instead of
            // adding a copy.
            _ObjectClone.QuestionAllocCode();
            // For example, "Dose" becomes "Dose (copie)".
            _ObjectClone.QuestionLabel = _ObjectClone.QuestionLabel + " (copie)";
            _ObjectClone.QuestionInsert();
            return _ObjectClone.QuestionCode;
        }

        /// <summary>
        /// Only the "QuestionLabel" mode queries, counting questions with this label through
        /// BLL.ProjectManager.QuestionsCount. Any other mode returns false.
        /// </summary>
        public bool QuestionExist(string mode)
        {
            if (mode == "QuestionLabel")
            {
                if (BLL.ProjectManager.QuestionsCount("QuestionLabel", "", QuestionLabel))
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Reads a QUESTIONCODE counter value from the first table of the returned DataSet. The
        /// loop keeps the last row's Value. With no rows, the code stays "", and that empty code is
        /// then copied to every choice too.
        /// </summary>
        public string QuestionAllocCode()
        {
            DataSet ds = new DataSet();
            ds = Privetec.Providers.CommunProvider.Instance.CountersAllocNum(ds, "QUESTIONCODE");

            QuestionCode = "";
            foreach (DataRow dRow in ds.Tables[0].Rows)
            {
                QuestionCode = dRow["Value"].ToString();
            }
            ds.Clear();
            ds.Dispose();

            for (int i = 0; i < Count; i++)
            {
                this[i].QuestionCode = this.QuestionCode;
            }

            return QuestionCode;
        }

        /// <summary>
        /// Maps the mode to a dependency key, with "ProjectCode" sent as "QUESTIONPROJECT", and
        /// counts dependencies on this question; any non-zero count means used. An unmatched mode,
        /// compared case-sensitively, leaves the count at 0 and returns false.
        /// </summary>
        public bool QuestionIsUsed(string mode)
        {
            int _Value = 0;

            if (mode == "QUESTIONINFORMCLOSED")
                _Value = Objects.Commun.Commun.DependencyCount("00", "QUESTIONINFORMCLOSED", QuestionCode);

            if (mode == "QUESTIONCODE")
                _Value = Objects.Commun.Commun.DependencyCount("00", "QUESTIONCODE", QuestionCode);

            if (mode == "ProjectCode")
                _Value = Objects.Commun.Commun.DependencyCount("00", "QUESTIONPROJECT", QuestionCode);

            if (_Value == 0)
                return false;
            else
                return true;
        }

        /// <summary>
        /// Runs QuestionRequest as SQL text on the configured read connection string and appends
        /// one choice per row. Column 0 gives the code, column 1 (if present) gives the label, and
        /// every other field gets a neutral default. A null or empty request does nothing.
        /// </summary>
        public void ExecuteFreeRequest()
        {
            if (string.IsNullOrEmpty(QuestionRequest)) return;

            string cnn =
                System.Configuration.ConfigurationManager.ConnectionStrings["BELVONIAReadConnection"].ToString();
            DataSet ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(cnn, CommandType.Text, QuestionRequest);

            if (ds.Tables.Count > 0 && ds.Tables[0].Columns.Count >= 1)
            {
                foreach (DataRow dRow in ds.Tables[0].Rows)
                {
                    FormDataChoice _FormDataChoice = new FormDataChoice();

                    _FormDataChoice.QuestionCode = QuestionCode;
                    // SequenceChoice is the list size at that moment, so new choices number on
                    // from the existing ones. A row whose code is already present is skipped and
                    // uses no number. Example: with two choices in the list, rows A, B, A give A
                    // sequence 2 and B sequence 3, and the second A is dropped.
                    _FormDataChoice.SequenceChoice = Count;
                    _FormDataChoice.ChoiceCode = dRow[0].ToString();
                    _FormDataChoice.PrecisionFlagCode = "0";
                    _FormDataChoice.PrecisionLabel = "";

                    if (ds.Tables[0].Columns.Count >= 2)
                        _FormDataChoice.ChoiceLabel = dRow[1].ToString();
                    else
                        _FormDataChoice.ChoiceLabel = "";

                    _FormDataChoice.AnalysisLinksCode = "0";
                    _FormDataChoice.UserAnalysisCode = "0";
                    _FormDataChoice.DefaultPrecisionValue = "";
                    _FormDataChoice.DefaultValue = "";

                    _FormDataChoice.PrecisionFlagLabel = "";
                    _FormDataChoice.AnalysisLinksLabel = "";
                    _FormDataChoice.UserAnalysisLabel = "";

                    if (QuestionChoiceExist(CritereaSearch.ChoiceCode, _FormDataChoice) == false)
                        Add(_FormDataChoice);
                }
            }
        }

        /// <summary>
        /// Returns the first choice whose code or label equals the value exactly, with
        /// case-sensitive comparison. With no match, it returns a new empty FormDataChoice rather
        /// than null, so callers that need to know whether a choice was found should use
        /// QuestionChoiceExist.
        /// </summary>
        public FormDataChoice QuestionChoiceFind(CritereaSearch critereaSearch, string critereaSearchValue)
        {
            for (int i = 0; i < Count; i++)
            {
                if (critereaSearch == CritereaSearch.ChoiceCode
                    && this[i].ChoiceCode == critereaSearchValue)
                    return this[i];
                else if (critereaSearch == CritereaSearch.ChoiceLabel
                         && this[i].ChoiceLabel == critereaSearchValue)
                    return this[i];
            }
            return new FormDataChoice();
        }

        /// <summary>
        /// Runs the same search, comparing against the code or label of the given choice.
        /// </summary>
        public FormDataChoice QuestionChoiceFind(CritereaSearch critereaSearch, FormDataChoice objFormDataChoice)
        {
            for (int i = 0; i < Count; i++)
            {
                if (critereaSearch == CritereaSearch.ChoiceCode
                    && this[i].ChoiceCode == objFormDataChoice.ChoiceCode)
                    return this[i];
                else if (critereaSearch == CritereaSearch.ChoiceLabel
                         && this[i].ChoiceLabel == objFormDataChoice.ChoiceLabel)
                    return this[i];
            }
            return new FormDataChoice();
        }

        /// <summary>
        /// Returns true on the first choice that matches by code or label; an empty list gives
        /// false.
        /// </summary>
        public bool QuestionChoiceExist(CritereaSearch critereaSearch, FormDataChoice objFormDataChoice)
        {
            for (int i = 0; i < Count; i++)
            {
                if (critereaSearch == CritereaSearch.ChoiceCode
                    && this[i].ChoiceCode == objFormDataChoice.ChoiceCode)
                    return true;
                else if (critereaSearch == CritereaSearch.ChoiceLabel
                         && this[i].ChoiceLabel == objFormDataChoice.ChoiceLabel)
                    return true;
            }
            return false;
        }

        public bool QuestionChoiceExist(CritereaSearch critereaSearch, string critereaSearchValue)
        {
            for (int i = 0; i < Count; i++)
            {
                if (critereaSearch == CritereaSearch.ChoiceCode
                    && this[i].ChoiceCode == critereaSearchValue)
                    return true;
                else if (critereaSearch == CritereaSearch.ChoiceLabel
                         && this[i].ChoiceLabel == critereaSearchValue)
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Swaps the SequenceChoice values of the two choices, then re-sorts by SequenceChoice with
        /// "Descending" from the WebControls SortDirection enum. An index2 of -1 or past the end
        /// does nothing, as when moving the last item further down. index1 is not checked and must
        /// be a valid index.
        /// </summary>
        public void QuestionChoicePermute(int index1, int index2)
        {
            if (index2 == -1) return;
            if (index2 >= Count) return;

            int index1SequenceChoice = this[index1].SequenceChoice;
            this[index1].SequenceChoice = this[index2].SequenceChoice;
            this[index2].SequenceChoice = index1SequenceChoice;

            QuestionChoiceSort(SortDirection.Descending.ToString(), "SequenceChoice");
        }

        /// <summary>
        /// FormDataChoiceCollection serves as the comparer, built from the direction and column
        /// name. Calling ToString on the direction string leaves it unchanged.
        /// </summary>
        public void QuestionChoiceSort(string sortDirection, string sortExpression)
        {
            Sort(new FormDataChoiceCollection(sortDirection.ToString(), sortExpression));
        }


        public string ProjectCode
        {
            get { return _projectCode; }

            set { _projectCode = value; }
        }


        public string QuestionCode
        {
            get { return _questionCode; }

            set { _questionCode = value; }
        }


        public string QuestionLabel
        {
            get { return _questionLabel; }

            set { _questionLabel = value; }
        }


        public string QuestionRequest
        {
            get { return _questionRequest; }

            set { _questionRequest = value; }
        }


        public string ResponseTypeCode
        {
            get { return _responseTypeCode; }

            set { _responseTypeCode = value; }
        }


        public string QuestionNatureCode
        {
            get { return _questionNatureCode; }

            set { _questionNatureCode = value; }
        }


        public string SelectedCode
        {
            get { return _selectedCode; }

            set { _selectedCode = value; }
        }


        public string DefaultSelectedCode
        {
            get { return _defaultSelectedCode; }

            set { _defaultSelectedCode = value; }
        }


        public string QuestionDispositionCode
        {
            get { return _questionDispositionCode; }

            set { _questionDispositionCode = value; }
        }


        public int DisplayedResponseNumber
        {
            get { return _displayedResponseNumber; }

            set { _displayedResponseNumber = value; }
        }


        public string QuestionTypeCode
        {
            get { return _questionTypeCode; }

            set { _questionTypeCode = value; }
        }


        public string AssociatedTreatmentCode
        {
            get { return _associatedTreatmentCode; }

            set { _associatedTreatmentCode = value; }
        }


        public string SortedDirection
        {
            get { return _sortedDirection; }

            set { _sortedDirection = value; }
        }


        public string SortColumn
        {
            get { return _sortColumn; }

            set { _sortColumn = value; }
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


        public string P_QuestionCssClass
        {
            get { return P_questionCssClass; }

            set { P_questionCssClass = value; }
        }


        public int P_QuestionId
        {
            get { return P_questionId; }

            set { P_questionId = value; }
        }


        public bool P_Expanded
        {
            get { return P_expanded; }

            set { P_expanded = value; }
        }


        public bool P_ViewQuestionLabel
        {
            get { return P_viewQuestionLabel; }

            set { P_viewQuestionLabel = value; }
        }


        public EnumExtendRepeatDirection P_OrientationCode
        {
            get { return P_orientationCode; }

            set { P_orientationCode = value; }
        }


        /// <summary>
        /// Reading this property has side effects. Types "1", "2" and "3" set P_ResponseDataType,
        /// and type "5" with disposition "2", "3" or "4" sets P_CheckType, so code that relies on
        /// those values should read this property first. Example: type "5" with disposition "4"
        /// sets Simple and returns Choice_CheckBox, while disposition "1" returns Choice_DropDown
        /// and leaves P_CheckType as it was. Unknown codes give Empty.
        /// </summary>
        public ControleChoiceName P_ControleChoiceName
        {
            get
            {
                if (ResponseTypeCode == "1")
                {
                    P_ResponseDataType = ResponseDataType.Numerique;
                    return ControleChoiceName.Choice_TextBox;
                }

                if (ResponseTypeCode == "2")
                {
                    P_ResponseDataType = ResponseDataType.TextCourt;
                    return ControleChoiceName.Choice_TextBox;
                }

                if (ResponseTypeCode == "3")
                {
                    P_ResponseDataType = ResponseDataType.TextLong;
                    return ControleChoiceName.Choice_TextBox;
                }

                if (ResponseTypeCode == "4")
                {
                    return ControleChoiceName.Choice_Calendar;
                }

                if (ResponseTypeCode == "5")
                {
                    switch (QuestionDispositionCode)
                    {
                        case "1":
                            return ControleChoiceName.Choice_DropDown;
                        case "2":
                            P_CheckType = EnumExtendCheckType.Simple;
                            return ControleChoiceName.Choice_RadioButton;
                        case "3":
                            P_CheckType = EnumExtendCheckType.Multiple;
                            return ControleChoiceName.Choice_CheckBox;
                        case "4":
                            P_CheckType = EnumExtendCheckType.Simple;
                            return ControleChoiceName.Choice_CheckBox;
                    }
                    return ControleChoiceName.Empty;
                }

                if (ResponseTypeCode == "6")
                {
                    return ControleChoiceName.Choice_Boolean;
                }

                if (ResponseTypeCode == "7")
                {
                    return ControleChoiceName.Choice_TextBoxDosage;
                }

                if (ResponseTypeCode == "8")
                {
                    return ControleChoiceName.Choice_MulticriteriaSearch;
                }

                return ControleChoiceName.Empty;
            }
        }


        public ResponseDataType P_ResponseDataType
        {
            get { return P_responseDataType; }

            set { P_responseDataType = value; }
        }


        public EnumExtendCheckType P_CheckType
        {
            get { return P_checkType; }

            set { P_checkType = value; }
        }


        public bool Flag
        {
            get { return _flag; }

            set { _flag = value; }
        }


        public string ProjectLabel
        {
            get { return _projectLabel; }

            set { _projectLabel = value; }
        }


        public string ResponseTypeLabel
        {
            get { return _responseTypeLabel; }

            set { _responseTypeLabel = value; }
        }


        public string QuestionNatureLabel
        {
            get { return _questionNatureLabel; }

            set { _questionNatureLabel = value; }
        }


        public string QuestionDispositionLabel
        {
            get { return _questionDispositionLabel; }

            set { _questionDispositionLabel = value; }
        }


        public string QuestionTypeLabel
        {
            get { return _questionTypeLabel; }

            set { _questionTypeLabel = value; }
        }


        public string AssociatedTreatmentLabel
        {
            get { return _associatedTreatmentLabel; }

            set { _associatedTreatmentLabel = value; }
        }


        /// <summary>
        /// Type "5" with any disposition except "1" always reads true, whatever the orientation;
        /// otherwise the result is true unless the orientation is Vertical. The setter maps true to
        /// Horizontal and false to Vertical. So setting false on a type "5" radio button question
        /// still reads back true.
        /// </summary>
        public bool P_ReturnChoiceToLigne
        {
            get
            {
                if (ResponseTypeCode == "5" && QuestionDispositionCode != "1")
                    return true;

                if (P_orientationCode == EnumExtendRepeatDirection.Vertical)
                    return false;
                else
                    return true;
            }
            set
            {
                if (value == true)
                    P_orientationCode = EnumExtendRepeatDirection.Horizontal;
                else
                    P_orientationCode = EnumExtendRepeatDirection.Vertical;
            }
        }


        public string RequiredResponseCode
        {
            get{ return _requiredResponseCode;}
            set{_requiredResponseCode = value;}
        }


        public string RequiredResponseLabel
        {
            get { return _requiredResponseLabel;}
            set{_requiredResponseLabel =value;}
        }
    }
}
