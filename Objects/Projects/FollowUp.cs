/*
 * Holds two data objects for project follow-ups and form areas. FollowUp only stores values and
 * derives a few read-only strings: a composite key and short-date labels, one of them blanked for
 * status "00". FormArea is a list of FormDataDetail items for one area of a form. It rewrites
 * itself through the project provider by deleting the area row and its details, inserting each
 * detail, then inserting the area row. It reorders questions by swapping their sequence numbers
 * and re-sorting, and it builds one INSERT ... SELECT ... UNION ALL batch from the retained
 * details and choices, sent under the current web request's user name.
 */
using System;
using System.Web;

/// <summary>
/// Summary description for FollowUp
/// </summary>
/// 
namespace Objects.Projects
{
    #region Objects

    #region FollowUpObject
    /// <summary>
    /// Flat holder for one follow-up row; most members are plain get/set pairs with no checks, so
    /// any value, null included, is accepted.
    /// </summary>
    public class FollowUp
    {
        private bool _flag;
        private string _projectCode;
        private string _followupLabel;
        private string _actionCode;
        private string _sourceRoleCode;
        private string _sourceRole_FR;
        private string _sourceRole_EN;
        private string _sourceRole;
        private string _sourceKey;
        private string _sourceInformation;
        private string _initialSourceRoleCode;
        private string _initialSourceRole_FR;
        private string _initialSourceRole_EN;
        private string _initialSourceRole;
        private string _initialSourceKey;
        private string _initialSourceInformation;
        private string _destinationRoleCode;
        private string _destinationRole_FR;
        private string _destinationRole_EN;
        private string _destinationRole;
        private string _destinationKey;
        private string _destinationInformation;
        private string _patientCode;
        private string _patientInformation;
        private string _geographicalSectorCode;
        private string _geographicalSector;
        private DateTime _followupDate;
        private string _followupDateLabel;
        private DateTime _initialFollowupDate;
        private DateTime _followupDeadLine;
        private string _followupTypeCode;
        private string _followupType_FR;
        private string _followupType_EN;
        private string _followupType;
        private string _followupStatusCode;
        private string _followupStatus_FR;
        private string _followupStatus_EN;
        private string _followupStatus;
        private string _formCode;
        private string _questionCode;
        private string _choiceCode;
        private int _retardNumber;
        private string _associateTreatmentCode;
        private string _echantillonFlagCode;
        private string _echantillonFlagLabel;
        private bool _echantillonFlag;
        private string _createdBy;
        private DateTime _createdDate;
        private string _modifiedBy;
        private DateTime _modifiedDate;
        private string _modifiedDateLabel;
        private DateTime _lastUpdate;
        private string _lastUpdateLabel;

        /// <summary>
        /// The public field and the property share one value, so writing either changes the other;
        /// a new instance sorts "asc" on "FollowupDate" until changed.
        /// </summary>
        public string _sortDirection = "asc";
        public string SortDirection {
            get { return _sortDirection; }
            set { _sortDirection = value; }
        }
        private string _sortColumn = "FollowupDate";
        public string SortColumn {
            get { return _sortColumn; }
            set { _sortColumn = value; }
        }
        /// <summary>
        /// Constructor
        /// </summary>
        public FollowUp()
        {
        }
        public bool Flag
        {
            get { return _flag; }
            set { _flag = value; }
        }
        /// <summary>
        /// Read-only key made by joining three codes with '|', e.g. ActionCode "A1", PatientCode
        /// "P7", FollowupTypeCode "T2" give "A1|P7|T2"; a null part joins as empty text, so a null
        /// ActionCode gives "|P7|T2".
        /// </summary>
        public string FollowupCode
        {
            get { return ActionCode + '|' + PatientCode + '|' + FollowupTypeCode; }
        }
        public bool EchantillonFlag
        {
            get { return _echantillonFlag; }
            set { _echantillonFlag = value; }
        }
        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }
        public string FollowupLabel
        {
            get { return _followupLabel; }
            set { _followupLabel = value; }
        }
        public string ActionCode
        {
            get { return _actionCode; }
            set { _actionCode = value; }
        }
        public string SourceRoleCode
        {
            get { return _sourceRoleCode; }
            set { _sourceRoleCode = value; }
        }
        public string SourceRole_FR
        {
            get { return _sourceRole_FR; }
            set { _sourceRole_FR = value; }
        }
        public string SourceRole_EN
        {
            get { return _sourceRole_EN; }
            set { _sourceRole_EN = value; }
        }
        public string SourceRole
        {
            get { return _sourceRole; }
            set { _sourceRole = value; }
        }
        public string SourceKey
        {
            get { return _sourceKey; }
            set { _sourceKey = value; }
        }
        public string SourceInformation
        {
            get { return _sourceInformation; }
            set { _sourceInformation = value; }
        }
        public string InitialSourceRoleCode
        {
            get { return _initialSourceRoleCode; }
            set { _initialSourceRoleCode = value; }
        }
        public string InitialSourceRole_FR
        {
            get { return _initialSourceRole_FR; }
            set { _initialSourceRole_FR = value; }
        }
        public string InitialSourceRole_EN
        {
            get { return _initialSourceRole_EN; }
            set { _initialSourceRole_EN = value; }
        }
        public string InitialSourceRole
        {
            get { return _initialSourceRole; }
            set { _initialSourceRole = value; }
        }
        public string InitialSourceKey
        {
            get { return _initialSourceKey; }
            set { _initialSourceKey = value; }
        }
        public string InitialSourceInformation
        {
            get { return _initialSourceInformation; }
            set { _initialSourceInformation = value; }
        }
        public string DestinationRoleCode
        {
            get { return _destinationRoleCode; }
            set { _destinationRoleCode = value; }
        }
        public string DestinationRole_FR
        {
            get { return _destinationRole_FR; }
            set { _destinationRole_FR = value; }
        }
        public string DestinationRole_EN
        {
            get { return _destinationRole_EN; }
            set { _destinationRole_EN = value; }
        }
        public string DestinationRole
        {
            get { return _destinationRole; }
            set { _destinationRole = value; }
        }
        public string DestinationKey
        {
            get { return _destinationKey; }
            set { _destinationKey = value; }
        }
        public string DestinationInformation
        {
            get { return _destinationInformation; }
            set { _destinationInformation = value; }
        }
        public string PatientCode
        {
            get { return _patientCode; }
            set { _patientCode = value; }
        }
        public string PatientInformation
        {
            get { return _patientInformation; }
            set { _patientInformation = value; }
        }
        public string GeographicalSectorCode
        {
            get { return _geographicalSectorCode; }
            set { _geographicalSectorCode = value; }
        }
        public string GeographicalSector
        {
            get { return _geographicalSector; }
            set { _geographicalSector = value; }
        }
        public DateTime FollowupDate
        {
            get { return _followupDate; }
            set { _followupDate = value; }
        }
        /// <summary>
        /// Always derived from FollowupDate in the current culture's short date format; an unset
        /// date formats DateTime.MinValue instead of an empty string.
        /// </summary>
        public string FollowupDateLabel {
            get { return _followupDate.ToShortDateString(); }
        }
        /// <summary>
        /// Separate stored text with no link to FollowupDate, so setting it does not change
        /// FollowupDateLabel and vice versa.
        /// </summary>
        public string TmpFollowupDateLabel
        {
            get { return _followupDateLabel; }
            set { _followupDateLabel = value; }
        }
        public DateTime InitialFollowupDate
        {
            get { return _initialFollowupDate; }
            set { _initialFollowupDate = value; }
        }
        public DateTime FollowupDeadLine
        {
            get { return _followupDeadLine; }
            set { _followupDeadLine = value; }
        }
        public string FollowupTypeCode
        {
            get { return _followupTypeCode; }
            set { _followupTypeCode = value; }
        }
        public string FollowupType_FR
        {
            get { return _followupType_FR; }
            set { _followupType_FR = value; }
        }
        public string FollowupType_EN
        {
            get { return _followupType_EN; }
            set { _followupType_EN = value; }
        }
        public string FollowupType
        {
            get { return _followupType; }
            set { _followupType = value; }
        }
        public string FollowupStatusCode
        {
            get { return _followupStatusCode; }
            set { _followupStatusCode = value; }
        }
        public string FollowupStatus_FR
        {
            get { return _followupStatus_FR; }
            set { _followupStatus_FR = value; }
        }
        public string FollowupStatus_EN
        {
            get { return _followupStatus_EN; }
            set { _followupStatus_EN = value; }
        }
        public string FollowupStatus
        {
            get { return _followupStatus; }
            set { _followupStatus = value; }
        }
        public string FormCode
        {
            get { return _formCode; }
            set { _formCode = value; }
        }
        public string QuestionCode
        {
            get { return _questionCode; }
            set { _questionCode = value; }
        }
        public string ChoiceCode
        {
            get { return _choiceCode; }
            set { _choiceCode = value; }
        }
        /// <summary>
        /// Plain stored integer; nothing in this class computes or checks it.
        /// </summary>
        public int RetardNumber
        {
            get { return _retardNumber; }
            set { _retardNumber = value; }
        }
        public string AssociateTreatmentCode
        {
            get { return _associateTreatmentCode; }
            set { _associateTreatmentCode = value; }
        }
        public string EchantillonFlagCode
        {
            get { return _echantillonFlagCode; }
            set { _echantillonFlagCode = value; }
        }
        public string EchantillonFlagLabel
        {
            get { return _echantillonFlagLabel; }
            set { _echantillonFlagLabel = value; }
        }
        public string CreatedBy
        {
            get { return _createdBy; }
            set { _createdBy = value; }
        }
        public DateTime CreatedDate
        {
            get { return _createdDate; }
            set { _createdDate = value; }
        }
        public string ModifiedBy
        {
            get { return _modifiedBy; }
            set { _modifiedBy = value; }
        }
        public DateTime ModifiedDate
        {
            get { return _modifiedDate; }
            set { _modifiedDate = value; }
        }
        /// <summary>
        /// Returns whatever was last written through this property or through the ModifiedDateLabel
        /// setter, since both write the same field.
        /// </summary>
        public string TmpModifiedDateLabel
        {
            get { return _modifiedDateLabel; }
            set { _modifiedDateLabel = value; }
        }
        /// <summary>
        /// The getter formats ModifiedDate, but the setter writes the text field read by
        /// TmpModifiedDateLabel, so a value set here is not returned by this getter.
        /// </summary>
        public string ModifiedDateLabel
        {
            get { return _modifiedDate.ToShortDateString(); }
            set { _modifiedDateLabel = value; }
        }
        public DateTime LastUpdate
        {
            get { return _lastUpdate; }
            set { _lastUpdate = value; }
        }
        /// <summary>
        /// Returns an empty string while FollowupStatusCode is exactly "00", else LastUpdate as a
        /// short date; e.g. status "01" with LastUpdate unset yields the formatted
        /// DateTime.MinValue.
        /// </summary>
        public string LastUpdateLabel
        {
            get {
                if (FollowupStatusCode == "00")
                    return "";
                return _lastUpdate.ToShortDateString();
            }
            // The value set is stored apart and does not change what the getter returns.
            set { _lastUpdateLabel = value; }
        }
    }

    #endregion

    #region FormAreaObject
    /// <summary>
    /// A list of FormDataDetail items that also carries the keys of one form area (project, form,
    /// sequence), so list methods such as Count, indexing, Sort and FindIndex act on the area's
    /// details.
    /// </summary>
    [Serializable()]
    public class FormArea: System.Collections.Generic.List<FormDataDetail>
    {
        private string _projectCode;
        private string _formCode;
        private string _areaLabel;
        private int _sequenceArea;
        private int _areaRank;
        private string _roleCode;
        private string _categoryCode;
        private DateTime _createdDate;
        private DateTime _modifiedDate;
        private DateTime _lastUpdate;

        /// <summary>
        /// Fields with the P_ prefix hold display state only and are not passed to any provider
        /// call in this class.
        /// </summary>
        private string P_formAreaCssClass;
        private int P_formAreaId;
        private bool P_expanded;

        private string _roleLabel;
        private string _categoryLabel;
        /// <summary>
        /// Creator and modifier names start as empty strings rather than null.
        /// </summary>
        private string _createdBy = "";
        private string _modifiedBy = "";

        public FormArea()
        {
        }
        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }
        public string FormCode
        {
            get { return _formCode; }
            set { _formCode = value; }
        }
        public string AreaLabel
        {
            get { return _areaLabel; }
            set { _areaLabel = value; }
        }
        public int SequenceArea
        {
            get { return _sequenceArea; }
            set { _sequenceArea = value; }
        }
        public string RoleCode
        {
            get { return _roleCode; }
            set { _roleCode = value; }
        }
        public string CategoryCode
        {
            get { return _categoryCode; }
            set { _categoryCode = value; }
        }
        public int AreaRank
        {
            get { return _areaRank; }
            set { _areaRank = value; }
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
        public string P_FormAreaCssClass
        {
            get { return this.P_formAreaCssClass; }
            set { this.P_formAreaCssClass = value; }
        }
        public int P_FormAreaId
        {
            get { return this.P_formAreaId; }
            set { this.P_formAreaId = value; }
        }
        public bool P_Expanded
        {
            get { return this.P_expanded; }
            set { this.P_expanded = value; }
        }
        public string RoleLabel
        {
            get { return _roleLabel; }
            set { _roleLabel = value; }
        }
        public string CategoryLabel
        {
            get { return _categoryLabel; }
            set { _categoryLabel = value; }
        }
        /// <summary>
        /// Always returns an empty string whatever the area holds.
        /// </summary>
        public string FormAreaGetRequestData()
        {
            return "";
        }
        public string FormAreaGetRequestHeader()
        {
            return "";
        }
        /// <summary>
        /// Returns a new empty area; no keys, labels or details are carried over from this
        /// instance.
        /// </summary>
        public FormArea FormAreaClone()
        {
            return new FormArea();
        }
        /// <summary>
        /// Passes the "SequenceArea" mode with this area's project, form and sequence, so those
        /// three properties must be set before calling.
        /// </summary>
        public void FormAreaDelete()
        {
            Privetec.Providers.ProjectProvider.Instance.FormAreasDelete("SequenceArea", this.ProjectCode, this.FormCode, this.SequenceArea);
        }
        /// <summary>
        /// Same keys as FormAreaDelete plus an empty string as the last argument, sent to the
        /// detail delete instead of the area delete.
        /// </summary>
        public void FormAreaDeleteDetail()
        {
            Privetec.Providers.ProjectProvider.Instance.FormDetailsDelete("SequenceArea", this.ProjectCode, this.FormCode, this.SequenceArea, "");
        }
        /// <summary>
        /// Rewrites the area by deleting first and inserting after, so running it again replaces
        /// the stored rows; the area row and its details are removed even when AreaLabel is empty.
        /// </summary>
        public void FormAreaInsert()
        {
            this.FormAreaDelete();
            this.FormAreaDeleteDetail();
            // Each detail writes itself in list order, before the area row is inserted.
            for (int i = 0; i < this.Count; i++)
            {
                this[i].FormDetailInsert();
            }
            // The area row is inserted only when AreaLabel has text; with a null or empty label
            // the area ends up with details but no area row.
            if (!String.IsNullOrEmpty(this.AreaLabel))
            {
                System.DateTime now = DateTime.Now;
                // HttpContext.Current is null outside a web request, so this line requires a live
                // request with an authenticated or anonymous user identity.
                string name = HttpContext.Current.User.Identity.Name;
                DateTime dt = now;
                // One time stamp and one user name are reused for every date and user argument, so
                // creation, modification and the last date value all get the same instant.
                Privetec.Providers.ProjectProvider.Instance.FormAreasInsert("Insert", this.ProjectCode, this.FormCode, this.AreaLabel, this.SequenceArea, this.RoleCode, this.CategoryCode, this.AreaRank, now, name, dt, name, dt);
            }
        }
        /// <summary>
        /// Linear search with ordinal string equality that returns the first matching position, or
        /// -1 when no detail has that question code.
        /// </summary>
        public int GetQuestionIndex(string questionCode)
        {
            for (int i = 0; i < this.Count; i++)
            {
                if (this[i].QuestionCode == questionCode)
                    return i;
            }
            return -1;
        }
        /// <summary>
        /// Callers can pass GetQuestionIndex results; a -1 or out-of-range second index makes this
        /// a no-op, while the first index is used as given.
        /// </summary>
        public void QuestionPermute(int index1, int index2)
        {
            if (index2 == -1)
                return;
            if (index2 >= this.Count)
                return;

            // The list positions are not swapped; the two SequenceQuestion values are, e.g.
            // sequences 3 at index 0 and 5 at index 1 become 5 and 3.
            int swap = this[index1].SequenceQuestion;
            this[index1].SequenceQuestion = this[index2].SequenceQuestion;
            this[index2].SequenceQuestion = swap; ;
            // Re-sorting by SequenceQuestion after the swap moves the two items so list order
            // matches the new sequence values, using the enum name "Descending" as the direction
            // string.
            FormAreaSort(System.Web.UI.WebControls.SortDirection.Descending.ToString(), "SequenceQuestion");
        }
        /// <summary>
        /// FormDataDetailCollection is passed to List.Sort, so it acts as the comparer built from
        /// the direction and field name; calling ToString on a string returns the same string.
        /// </summary>
        public void FormAreaSort(string sortDirection, string sortExpression)
        {
            this.Sort(new FormDataDetailCollection(sortDirection.ToString(), sortExpression));
        }
        /// <summary>
        /// Asks the manager to copy details in "PaveCopy" mode from the given source form and area
        /// into this area, with this area's rank; the user names are the fixed text "admin", not
        /// the request user.
        /// </summary>
        public void FormAreaCopy(string sourceFormCode, int sourceSequenceArea)
        {
            BLL.ProjectManager.FormDetailsCopy("PaveCopy", this.ProjectCode, this.FormCode, sourceFormCode, this.SequenceArea, sourceSequenceArea, this.AreaRank, DateTime.Now, "admin", DateTime.Now, "admin", DateTime.Now);
        }
        /// <summary>
        /// Uses the same provider call as FormAreaDelete but in "ClearArea" mode with the same
        /// three keys.
        /// </summary>
        public void FormAreaClear()
        {
            Privetec.Providers.ProjectProvider.Instance.FormAreasDelete("ClearArea", this.ProjectCode, this.FormCode, this.SequenceArea);
        }
        /// <summary>
        /// Builds two SQL text fragments, one for retained details and one for their retained
        /// choices, and sends them together in one provider call.
        /// </summary>
        public void FormDataAreaInsert()
        {
            String formDataDetailRequest = "";
            String formDataChoiceRequest = "";
            bool header = false;
            // FormDataDetails
            for (int j = 0; j < Count; j++)
            {
                // Only details whose IsRetained returns true contribute rows; the column list
                // comes from the first retained detail and is written once.
                if (this[j].IsRetained())
                {
                    if (!header)
                    {
                        formDataDetailRequest += " INSERT INTO BELVONIA_FormDataDetails (" + this[j].FormDataDetailGetRequestHeader() + ")";
                        header = true;
                    }
                    formDataDetailRequest +=" Select " + this[j].FormDataDetailGetRequestData();
                    // A separator is added only if some later detail is also retained, so no
                    // trailing UNION ALL is left; e.g. details 0, 1, 2 with 1 not retained give
                    // "INSERT ... Select d0 UNION ALL Select d2".
                    if ((j + 1 < Count) && this.FindIndex(j + 1, d => d.IsRetained()) != -1)
                    { 
                        formDataDetailRequest += " UNION ALL ";
                    }
                }
            }
            // FormDataChoices
            header = false;
            // A choice counts only when its parent detail is retained and the choice's IsRetained
            // accepts the parent's ResponseTypeCode.
            for (int j = 0; j < Count; j++)
            {
                for (int k = 0; k < this[j].Count; k++)
                {
                    if (this[j].IsRetained() && this[j][k].IsRetained(this[j].ResponseTypeCode))
                    {
                        if (!header)
                        {
                            formDataChoiceRequest += " INSERT INTO BELVONIA_FormDataChoices (" + this[j][k].FormDataChoiceGetRequestHeader() + ")";
                            header = true;
                        }
                        formDataChoiceRequest += " Select " + this[j][k].FormDataChoiceGetRequestData();
                        // Unlike the detail loop, every choice row is followed by a separator, and
                        // the trailing one is trimmed after the loop.
                        formDataChoiceRequest += " UNION ALL ";
                    }
                }
            }
            // 11 is the length of " UNION ALL ", so these branches strip one separator from the
            // start or end of the choice text.
            if (formDataChoiceRequest.StartsWith(" UNION ALL "))
            {
                formDataChoiceRequest = formDataChoiceRequest.Remove(0, 11);
            }
            else if (formDataChoiceRequest.EndsWith(" UNION ALL "))
            {
                formDataChoiceRequest = formDataChoiceRequest.Remove((formDataChoiceRequest.Length - 11), 11);
            }
            // The batch is sent only when both fragments are non-empty, so retained details with
            // no retained choice are not written; the two statements are joined by a space and run
            // with the current request user's name.
            if (formDataChoiceRequest != "" && formDataDetailRequest!="")
                Privetec.Providers.ProjectProvider.Instance.FormDataDetailsInsert("Insert", formDataDetailRequest + ' ' + formDataChoiceRequest, HttpContext.Current.User.Identity.Name);
        }
    }
    #endregion
    #endregion
}
