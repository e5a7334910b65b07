/*
 * Extends a question choice with the answer a patient gave on a project form, and turns that
 * answer into value and column lists for an SQL insert. It also decides whether a choice counts as
 * retained, from default values or from earlier visits. It decides whether a choice is linked to
 * FEI through a parameter list and a shared helper. These methods use business-layer lookups and
 * the current HTTP user and profile, so they need a live request context.
 */
using System;
using System.Configuration;

namespace Objects.Projects
{
    /// <summary>
    /// Summary description for FormDataChoice
    /// </summary>
    [Serializable]
    public class FormDataChoice : QuestionChoice
    {
        private string _projectCode="";
        private string _patientCode="";
        private string _formCode="";
        
        /// <summary>
        /// The answer text and its earlier value start as empty strings, not null.
        /// </summary>
        private string _choiceValue="";
        private string _previousChoiceValue="";

        private int P_formDataChoiceId;

        public FormDataChoice()
        {
        }
                       
        public string ProjectCode
        {
            get { return _projectCode; }
            set { _projectCode = value; }
        }

        public string PatientCode
        {
            get { return _patientCode; }
            set { _patientCode = value; }
        }

        public string FormCode
        {
            get { return _formCode; }
            set { _formCode = value; }
        }

        public string ChoiceValue
        {
            get { return _choiceValue; }
            set { _choiceValue = value; }
        }

        public string PreviousChoiceValue
        {
            get { return _previousChoiceValue; }
            set { _previousChoiceValue = value; }
        }

        public int P_FormDataChoiceId
        {
            get { return P_formDataChoiceId; }
            set { P_formDataChoiceId = value; }
        }

        #region requests data and header

        /// <summary>
        /// Produces 13 literals in the order of FormDataChoiceGetRequestHeader, so both lists must
        /// change together. Single quotes are doubled, so O'Neil becomes 'O''Neil', and
        /// SequenceArea is written inside quotes. The current user name fills CreatedBy and
        /// ModifiedBy, and SQL Server's GetDate() sets the three date columns when the statement
        /// runs.
        /// </summary>
        public string FormDataChoiceGetRequestData()
        {
            return "'" + EscapeQuotes(ProjectCode) + "','" +
                                EscapeQuotes(PatientCode) + "','" +
                                EscapeQuotes(FormCode) + "','" +
                                SequenceArea + "','" +
                                EscapeQuotes(QuestionCode) + "','" +
                                EscapeQuotes(ChoiceCode) + "','" +
                                ChoiceValue.Replace("'", "''") + "','" +
                                PrecisionValue.Replace("'", "''") + "','" +
                                EscapeQuotes(System.Web.HttpContext.Current.User.Identity.Name) + "',GetDate(),'" +
                                EscapeQuotes(System.Web.HttpContext.Current.User.Identity.Name) + "',GetDate(),GetDate()";
        }

        /// <summary>
        /// Doubles single quotes and maps null to an empty string.
        /// </summary>
        private static string EscapeQuotes(string value)
        {
            return value == null ? "" : value.Replace("'", "''");
        }

        public string FormDataChoiceGetRequestHeader()
        {
            return " ProjectCode," +
                "PatientCode," +
                "FormCode," +
                "SequenceArea," +
                "QuestionCode," +
                "ChoiceCode," +
                "ChoiceValue," +
                "PrecisionValue," +
                "CreatedBy," +
                "CreatedDate," +
                "ModifiedBy," +
                "ModifiedDate," +
                "LastUpdate ";

        }


        #endregion

        /// <summary>
        /// Returns a shallow copy of every field, inherited ones included. Strings are immutable,
        /// so assigning a field on one object later does not change the other.
        /// </summary>
        public FormDataChoice FormDataChoiceInstance()
        {
            FormDataChoice fdc = new FormDataChoice();
            fdc = (FormDataChoice)this.MemberwiseClone();
            return fdc;
        }
        
        /// <summary>
        /// For response types "5", "6" and "8", only a default of "1" counts; for any other type,
        /// any non-empty default does. Example: type "5" with default "0" gives false, while type
        /// "2" with default "0" gives true.
        /// </summary>
        public bool IsRetained(string responseTypeCode)
        {
            if(responseTypeCode == "5" || responseTypeCode == "6" || responseTypeCode == "8")
            {
                if (DefaultValue == "1")
                    return true;
            }
            else
            {
                if (DefaultValue != "")
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Returns true when this choice's form is the patient's first visit form. It also returns
        /// true when the previous visit has a form and the count lookup reports the same choice in
        /// it, matched on area, question, code and label. Both lookups run on every call and read
        /// the culture from the current profile.
        /// </summary>
        public bool IsRetainedInPreviousVisite()
        {
            Objects.Projects.FollowUp fuPreviousVisite = new Objects.Projects.FollowUp();
            fuPreviousVisite = BLL.ProjectManager.FollowUpGet("PreviousVisite", ProjectCode, "", PatientCode, "00", System.Web.HttpContext.Current.Profile["Culture"].ToString());
            Objects.Projects.FollowUp fuFirstVisite = new Objects.Projects.FollowUp();
            fuFirstVisite = BLL.ProjectManager.FollowUpGet("FirstVisite", ProjectCode, "", PatientCode, "00", System.Web.HttpContext.Current.Profile["Culture"].ToString());

            if (fuFirstVisite.FormCode == FormCode)
                return true;

            if(!string.IsNullOrEmpty(fuPreviousVisite.FormCode))
            {
                if (BLL.ProjectManager.FormDataChoicesCount("FormCode", ProjectCode, PatientCode, fuPreviousVisite.FormCode, SequenceArea, QuestionCode, ChoiceCode, ChoiceLabel, ""))
                    return true;
            }


            return false;
        }

        public bool IsLinkedToFEI()
        {
            Objects.Commun.Setting oSetting = new Objects.Commun.Setting();
            oSetting = BLL.CommunManager.ParametersGet("Code", "06");
            // With no setting value, the array holds 20 null entries. Split does not trim, so the
            // value "03, 04" yields " 04", which does not match "04".
            string[] choicesToIgnore = new string[20];
            if (!string.IsNullOrEmpty(oSetting.Value))
                choicesToIgnore = oSetting.Value.Split(',');

            foreach (string myString in choicesToIgnore)
            {
                if (ChoiceCode == myString)
                    return true;
            }
            // Otherwise a choice links to the sheet as the stop reason of the same code does.
            return Objects.Commun.Commun.IsLinkedToFEI(ChoiceCode);
        }

    }
}
