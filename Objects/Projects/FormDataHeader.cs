/*
 * Represents the header of one form filled in for one patient in a project, carrying patient,
 * doctor, educator, coordinator and project details for display and the codes that identify the
 * stored form. The header is itself indexed as a list of areas; each area is a list of questions
 * and each question a list of chosen answers, and the save, search-update and cleanup methods walk
 * these three levels. Saving clears stored data, writes a header row through ProjectProvider and
 * then has each non-empty area insert itself. Questions with ResponseTypeCode "8" take their
 * answers from multicriteria search results.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Collections.Generic;
using System.Web.UI.WebControls;
using Privetec.Providers;
using System.Web.UI.HtmlControls;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Security.Principal;
using System.Web.UI;

namespace Objects.Projects
{
    #region FormDataHeader

    /// <summary>
    /// Serializable lets every field declared below be copied when the object is serialized; the
    /// FormHeader base and anything it holds must be serializable too, or serialization fails.
    /// </summary>
    [Serializable]
    public class FormDataHeader : FormHeader
    {

        #region EnumDataHeaderType

        /// <summary>
        /// Several names share a value, so they are interchangeable. Undefined, Exceptional,
        /// ManageObjDerived, B and RandomisationOut all equal FollowUp (2), Edited equals Opened
        /// (3), and None, Temporary, A, Nulle and FormData equal Canceled (0). Comparisons cannot
        /// tell these aliases apart, ToString on a shared value may print any of its names, and a
        /// switch cannot list two names of the same value as separate cases.
        /// </summary>
        public enum EnumDataHeaderType
        {
            Canceled = 0,
            Closed = 1,
            FollowUp = 2,
            Opened = 3,
            Undefined = FollowUp,
            Exceptional = FollowUp,
            ManageObjDerived = FollowUp,
            B = FollowUp,
            RandomisationOut = FollowUp,
            Edited = Opened,
            None = Canceled,
            Temporary = Canceled,
            A = Canceled,
            Nulle = Canceled,
            FormData = Canceled
        }

        #endregion

        #region EnumProjectProportionningType

        /// <summary>
        /// Values are explicit from 0 to 6 and unique, unlike the two other enums here, so each
        /// name maps to exactly one number.
        /// </summary>
        public enum EnumProjectProportionningType
        {
            Fixe = 0,
            Variable = 1,
            // Types the form controls name that no project here has (a header only ever holds
            // Fixe, for offered projects, or Variable): their branches are never taken.
            BalancedArms = 2,
            Horizontal = 3,
            ASSIETTE_COUT = 4,
            Deddie = 5,
            ENVELOPPE = 6
        }
        #endregion

        #region EnumProjectStatus

        /// <summary>
        /// Closed (0) and Opened (1) are the only distinct values. Temporarily and C alias Closed,
        /// while ProjetPublie, P, Open and Verouille alias Opened, so a status set to Verouille
        /// compares equal to Open.
        /// </summary>
        public enum EnumProjectStatus
        {
            Closed = 0,
            Opened = 1,
            Temporarily = Closed,
            C = Closed,
            ProjetPublie = Opened,
            P = Opened,
            Open = Opened,
            Verouille = Opened
        }

        #endregion

        #region Variables
        private string _patientCode;
        private string _firstFormFlagCode;
        private DateTime _initialFormDate;
        private DateTime _formDate;
        private string _statusCode;
        private string _visiteTypeCode;
        private string _intialSourceKey;
        private string _sourceKey;
        private string _destinationKey;
        private EnumDataHeaderType _formDataHeaderType;
        private string P_formDataHeadersCssClass;
        private int P_formDataHeadersId;
        private string _initialFup;
        private string _currentFup;
        private string _name;
        private string _firstName;
        private int _age;
        private string _sexCode;
        private string _sexLabel;
        private DateTime _hospitalizationDate;
        private DateTime _deseaseDate;
        private DateTime _inscriptionDate;
        private string _signFlagCode;
        private string _signFlagLabel;
        private string _doctorName;
        private string _educatorName;
        private string _coordinatorName;
        private string _structName;
        private string _sectorName;
        private string _projectImageUrl;
        private EnumProjectStatus _projectStatusCode;
        private EnumProjectProportionningType _projectProportionningType;
        private string _projectStatus;
        private string _projectType;
        private string _firstFormFlagLabel;
        private string _statusLabel;
        private string _visiteTypeLabel;
        #endregion

        #region Accessor

        public string PatientCode
        {
            get { return _patientCode; }
            set { _patientCode = value; }
        }
        public string FirstFormFlagCode
        {
            get { return _firstFormFlagCode; }
            set { _firstFormFlagCode = value; }
        }
        public DateTime InitialFormDate
        {
            get { return _initialFormDate; }
            set { _initialFormDate = value; }
        }
        public DateTime FormDate
        {
            get { return _formDate; }
            set { _formDate = value; }
        }
        public string StatusCode
        {
            get { return _statusCode; }
            set { _statusCode = value; }
        }
        public string VisiteTypeCode
        {
            get { return _visiteTypeCode; }
            set { _visiteTypeCode = value; }
        }


        public string InitialSourceKey
        {
            get { return _intialSourceKey; }
            set { _intialSourceKey = value; }
        }
        public string SourceKey
        {
            get { return _sourceKey; }
            set { _sourceKey = value; }
        }
        public string DestinationKey
        {
            get { return _destinationKey; }
            set { _destinationKey = value; }
        }

        public string PatientDoctorName
        {
            get { return _doctorName; }
            set { _doctorName = value; }
        }
        public string PatientEducatorName
        {
            get { return _educatorName; }
            set { _educatorName = value; }
        }

        public string PatientCoordinatorName
        {
            get { return _coordinatorName; }
            set { _coordinatorName = value; }
        }
        public string PatientStructName
        {

            get { return _structName; }
            set { _structName = value; }
        }
        public string PatientSectorName
        {
            get { return _sectorName; }
            set { _sectorName = value; }
        }

        public string P_FormDataHeadersCssClass
        {
            get { return P_formDataHeadersCssClass; }
            set { P_formDataHeadersCssClass = value; }
        }

        public string IinitialFup
        {
            get { return _initialFup; }
            set { _initialFup = value; }
        }
        public string CurrentFup
        {
            get { return _currentFup; }
            set { _currentFup = value; }
        }
        public int P_FormDataHeaderId
        {
            get { return P_formDataHeadersId; }
            set { P_formDataHeadersId = value; }
        }
        public EnumDataHeaderType FormDataHeaderType
        {
            get { return _formDataHeaderType; }
            set { _formDataHeaderType = value; }
        }

        public string PatientName
        {
            get { return _name; }
            set { _name = value; }
        }
        public string PatientFirstName
        {
            get { return _firstName; }
            set { _firstName = value; }
        }
        public int PatientAge
        {
            get { return _age; }
            set { _age = value; }
        }
        public string PatientSexCode
        {
            get { return _sexCode; }
            set { _sexCode = value; }
        }
        public string PatientSexLabel
        {
            get { return _sexLabel; }
            set { _sexLabel = value; }
        }
        public DateTime PatientHospitalizationDate
        {
            get { return _hospitalizationDate; }
            set { _hospitalizationDate = value; }
        }
        /// <summary>
        /// Returns an empty string when the culture-formatted hospitalization date contains "2040",
        /// and the short date otherwise; PatientDeseaseDateLabel follows the same rule.
        /// </summary>
        public string PatientHospitalizationDateLabel
        {
            get
            {
                if (PatientHospitalizationDate.ToShortDateString().Contains("2040"))
                {
                    return "";
                }
                else
                {
                    return PatientHospitalizationDate.ToShortDateString();
                }
            }
        }
        public DateTime PatientDeseaseDate
        {
            get { return _deseaseDate; }
            set { _deseaseDate = value; }
        }
        public string PatientDeseaseDateLabel
        {
            get
            {
                if (PatientDeseaseDate.ToShortDateString().Contains("2040"))
                {
                    return "";
                }
                else
                {
                    return PatientDeseaseDate.ToShortDateString();
                }
            }
        }
        public DateTime PatientInscriptionDate
        {
            get { return _inscriptionDate; }
            set { _inscriptionDate = value; }
        }
        /// <summary>
        /// There is no 2040 check here: the inscription date is always printed, including
        /// DateTime.MinValue when unset.
        /// </summary>
        public string PatientInscriptionDateLabel
        {
            get
            {
                return PatientInscriptionDate.ToShortDateString();
            }
        }
        public string PatientSignFlagCode
        {
            get { return _signFlagCode; }
            set { _signFlagCode = value; }
        }
        public string PatientSignFlagLabel
        {
            get { return _signFlagLabel; }
            set { _signFlagLabel = value; }
        }

        public string ProjectImageUrl
        {
            get { return _projectImageUrl; }
            set { _projectImageUrl = value; }
        }
        public string ProjectStatus
        {
            get { return _projectStatus; }
            set { _projectStatus = value; }
        }
        public EnumProjectStatus ProjectStatusCode
        {
            get { return _projectStatusCode; }
            set { _projectStatusCode = value; }
        }
        public EnumProjectProportionningType ProjectProportionningType
        {
            get { return _projectProportionningType; }
            set { _projectProportionningType = value; }
        }
        public string ProjectType
        {
            get { return _projectType; }
            set { _projectType = value; }
        }
        public string FirstFormFlagLabel
        {
            get { return _firstFormFlagLabel; }
            set { _firstFormFlagLabel = value; }
        }
        public string StatusLabel
        {
            get { return _statusLabel; }
            set { _statusLabel = value; }
        }
        public string VisiteTypeLabel
        {
            get { return _visiteTypeLabel; }
            set { _visiteTypeLabel = value; }
        }

        /// <summary>
        /// Builds the VALUES part of an INSERT as SQL text, in the same order as the 13 columns
        /// from FormDataHeaderGetRequestHeader, so the two must change together. Each string is
        /// quoted, with single quotes doubled by SqlLiteral. Dates go through DateTime.ToString and
        /// so use the current thread culture's format. The creator and modifier are the signed-in
        /// user, and the three timestamps are GetDate() left unquoted so the database supplies its
        /// own time.
        /// </summary>
        public string FormDataHeaderGetRequestData()
        {
            return "'" + SqlLiteral(ProjectCode) + "','" + SqlLiteral(PatientCode) + "','" + SqlLiteral(FormCode) + "','" + SqlLiteral(FirstFormFlagCode) + "','" + SqlLiteral(InitialFormDate.ToString()) + "','" + SqlLiteral(FormDate.ToString()) + "','" + SqlLiteral(StatusCode) + "','" + SqlLiteral(VisiteTypeCode) + "','" + SqlLiteral(System.Web.HttpContext.Current.User.Identity.Name) + "',GetDate(),'" + SqlLiteral(System.Web.HttpContext.Current.User.Identity.Name) + "',GetDate(),GetDate()";
        }
        /// <summary>
        /// Doubles every single quote so the value fits inside a quoted SQL literal: it's becomes
        /// it''s. A null input returns null, which string concatenation turns into empty text, so
        /// the caller writes ''.
        /// </summary>
        private static string SqlLiteral(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }
        public string FormDataHeaderGetRequestHeader()
        {
            return " ProjectCode,PatientCode,FormCode,FirstFormFlagCode,InitialFormDate,FormDate,StatusCode,VisiteTypeCode,CreatedBy,CreatedDate,ModifiedBy,ModifiedDate,LastUpdate ";
        }
        public string FormDataHeaderGetStyle()
        {
            return "";
        }
        public bool FormDataHeaderIsFollowUp()
        {
            return false;
        }
        public void FormDataHeaderInsert()
        {
        }
        /// <summary>
        /// Clears through FormDataHeaderClear before anything is written, then inserts the header
        /// row, then the areas. Closed sets StatusCode to "01", and Opened or its alias Edited sets
        /// it to "00". Any other kind, such as FollowUp or Canceled, keeps the current StatusCode.
        /// </summary>
        public void FormDataHeaderSave(EnumDataHeaderType dataHeaderType)
        {
            FormDataHeaderClear();
            if (dataHeaderType == EnumDataHeaderType.Closed)
            {
                StatusCode = "01";
            }
            else if (dataHeaderType == EnumDataHeaderType.Opened)
            {
                StatusCode = "00";
            }
            // The creation, modification and LastUpdate times each read DateTime.Now separately,
            // so they can differ by a few ticks; both user names are the signed-in user.
            ProjectProvider.Instance.FormDataHeadersInsert("Insert", ProjectCode, PatientCode, FormCode, FirstFormFlagCode, InitialFormDate, FormDate, StatusCode, VisiteTypeCode, System.DateTime.Now, System.Web.HttpContext.Current.User.Identity.Name, System.DateTime.Now, System.Web.HttpContext.Current.User.Identity.Name, System.DateTime.Now);
            // Areas with no questions are skipped; every other area writes its own rows through
            // FormDataAreaInsert.
            for (int numArea = 0; numArea < this.Count; numArea++)
            {
                if (this[numArea].Count > 0)
                {
                    this[numArea].FormDataAreaInsert();
                }
            }
        }
        /// <summary>
        /// Deletes through the provider's "AllFormdata" mode, keyed on ProjectCode, PatientCode and
        /// FormCode; FormDataHeaderSave calls this before every insert.
        /// </summary>
        public void FormDataHeaderClear()
        {
            ProjectProvider.Instance.FormDataHeadersDelete("AllFormdata", ProjectCode, PatientCode, FormCode);
        }

        /// <summary>
        /// Loads the project in the given culture and picks the batch treatment from the project's
        /// ProportioningTypeCode string, not from this header's ProjectProportionningType. A code
        /// of "1" or "3" runs batch "05"; anything else, such as "2" or an empty code, runs "01".
        /// Both batches receive the same project, patient, form, form date, doctor key and
        /// signed-in user.
        /// </summary>
        public void CalculQuotas(string mode, string doctorKey, string culture)
        {
            Project prj = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", culture);
            if (prj.ProportioningTypeCode == "3" || prj.ProportioningTypeCode == "1")
            {

                BLL.ProjectManager.BatchTreatment("05", ProjectCode, PatientCode, FormCode, FormDate, doctorKey, HttpContext.Current.User.Identity.Name);
            }
            else
            {
                BLL.ProjectManager.BatchTreatment("01", ProjectCode, PatientCode, FormCode, FormDate, doctorKey, HttpContext.Current.User.Identity.Name);
            }
        }

        /// <summary>
        /// Walks every area and every question. Each question with ResponseTypeCode "8" and the
        /// given code, in any area, is emptied and rebuilt from the retained search results
        /// (RetainedFlagCode "1") in list order. Results with any other flag are skipped. The
        /// method returns false in every case, whether or not a question matched.
        /// </summary>
        public bool UpdateQuestionSearch(string questionCode, List<MulticriteriaSearchResult> lstMulticriteriaSearchResult)
        {
            for (int a = 0; a < this.Count; a++)
            {
                for (int q = 0; q < this[a].Count; q++)
                {
                    if (this[a][q].ResponseTypeCode == "8" && this[a][q].QuestionCode == questionCode)
                    {
                        this[a][q].Clear();

                        foreach (MulticriteriaSearchResult mcrs in lstMulticriteriaSearchResult)
                        {
                            if (mcrs.RetainedFlagCode == "1")
                            {
                                FormDataChoice fdc = new FormDataChoice();
                                fdc.ProjectCode = this.ProjectCode;
                                fdc.FormCode = this.FormCode;
                                fdc.PatientCode = this.PatientCode;
                                fdc.QuestionCode = this[a][q].QuestionCode;
                                // Count is read before Add, so after the Clear the new choices are
                                // numbered 1, 2, 3 in the order of the retained results.
                                fdc.SequenceChoice = this[a][q].Count + 1;
                                fdc.ChoiceCode = mcrs.ResultCode;
                                fdc.PrecisionFlagCode = "0";
                                fdc.PrecisionLabel = "";
                                // Both the label and the value of the choice take the result's
                                // label, while the result's code became ChoiceCode above.
                                fdc.ChoiceLabel = mcrs.ResultLabel;
                                fdc.ChoiceValue = mcrs.ResultLabel;
                                fdc.AnalysisLinksCode = "";
                                fdc.UserAnalysisCode = "";
                                fdc.DefaultPrecisionValue = "";
                                fdc.PrecisionValue = "";
                                // DefaultValue records whether this choice was retained at an
                                // earlier visit; DeleteRetainedAssocietedTreatment later acts on
                                // choices marked "1".
                                if (fdc.IsRetainedInPreviousVisite())
                                {
                                    fdc.DefaultValue = "1";
                                }
                                else
                                {
                                    fdc.DefaultValue = "0";
                                }
                                fdc.PrecisionFlagLabel = "";
                                fdc.AnalysisLinksLabel = "";
                                fdc.UserAnalysisLabel = "";
                                // The audit fields are copied from the search result rather than
                                // set to the current user and time.
                                fdc.CreatedDate = mcrs.CreatedDate;
                                fdc.CreatedBy = mcrs.CreatedBy;
                                fdc.ModifiedDate = mcrs.ModifiedDate;
                                fdc.ModifiedBy = mcrs.ModifiedBy;
                                fdc.LastUpdate = mcrs.LastUpdate;
                                fdc.SequenceArea = this[a][q].SequenceArea;
                                this[a][q].Add(fdc);
                            }
                        }
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// For each question with ResponseTypeCode "8", every choice whose DefaultValue is "1"
        /// first has its search result updated to RetainedFlagCode "0" through the
        /// "SetRetainedFlagCodeNo" mode, stamped with the signed-in user and the current time. The
        /// "DeleteWhereRetainedFlagCodeYes" delete then runs once for that question. The delete
        /// runs for every such question even when no choice was marked, and the in-memory choices
        /// are left unchanged.
        /// </summary>
        public void DeleteRetainedAssocietedTreatment()
        {
            for (int a = 0; a < this.Count; a++)
            {
                for (int q = 0; q < this[a].Count; q++)
                {
                    if (this[a][q].ResponseTypeCode == "8")
                    {
                        for (int f = 0; f < this[a][q].Count; f++)
                        {
                            if (this[a][q][f].DefaultValue == "1")
                            {
                                MulticriteriaSearchResult mcsr = new MulticriteriaSearchResult();
                                mcsr.ProjectCode = this.ProjectCode;
                                mcsr.PatientCode = this.PatientCode;
                                mcsr.QuestionCode = this[a][q].QuestionCode;
                                mcsr.ResultCode = this[a][q][f].ChoiceCode;
                                mcsr.ResultLabel = this[a][q][f].ChoiceLabel;
                                mcsr.RetainedFlagCode = "0";
                                mcsr.ModifiedBy = HttpContext.Current.User.Identity.Name;
                                mcsr.ModifiedDate = DateTime.Now;
                                mcsr.LastUpdate = DateTime.Now;
                                BLL.ProjectManager.MulticriteriaSearchResultUpdate("SetRetainedFlagCodeNo", mcsr);
                            }
                        }
                        // This runs once per question after its choice loop, with empty strings
                        // for the last two arguments.
                        BLL.ProjectManager.MulticriteriaSearchResultDelete("DeleteWhereRetainedFlagCodeYes", this.ProjectCode, this.PatientCode, this[a][q].QuestionCode, "", "");
                    }
                }
            }
        }

        #endregion
    }
    #endregion

}
