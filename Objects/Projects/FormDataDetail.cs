/*
 * Extends a form detail, and through it a question that is also a list of choices, with a patient
 * code, an evolution flag code and label, and display values. It builds the column list and the
 * matching quoted values text for an SQL insert of this detail. It also decides, from the
 * selection codes and the choices' default values, whether the detail is retained.
 */
namespace Objects.Projects
{
    using System;
    using System.Data.SqlClient;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;

    [Serializable]
    public class FormDataDetail : FormDetail
    {
        // Fields
        private string _patientCode;

        private string _evolutionFlagCode;

        private string P_formDataDetailCssClass;

        private int P_formDataDetailId;

        private string _evolutionFlagLabel;

        public FormDataDetail()
        {
        }

        public string PatientCode
        {
            get { return _patientCode; }

            set { _patientCode = value; }
        } 

        public string EvolutionFlagCode
        {
            get { return _evolutionFlagCode; }

            set { _evolutionFlagCode = value; }
        }

        public string P_FormDataDetailCssClass
        {
            get { return P_formDataDetailCssClass; }

            set { P_formDataDetailCssClass = value; }
        }
 
        public int P_FormDataDetailId
        {
            get { return P_formDataDetailId; }

            set { P_formDataDetailId = value; }
        }

        public string EvolutionFlagLabel
        {
            get { return _evolutionFlagLabel; }

            set { _evolutionFlagLabel = value; }
        }

        /// <summary>
        /// The values come in the same order as the twelve columns of
        /// FormDataDetailGetRequestHeader, so the two must change together. Text passes through
        /// SqlEscape, and SequenceArea is an int written inside quotes. The current request's user
        /// name fills both author columns, and GetDate() fills the three date columns.
        /// </summary>
        public string FormDataDetailGetRequestData()
        {
            return    "'" + SqlEscape(ProjectCode) + "'" + 
                    ",'" + SqlEscape(PatientCode) + "'" +
                    ",'" + SqlEscape(FormCode)+ "'" +
                    ",'" + SequenceArea + "'" +
                    ",'" + SqlEscape(QuestionCode) + "'" +
                    ",'" + SqlEscape(EvolutionFlagCode) + "'" +
                    ",'" + SqlEscape(QuestionVisibilityCode) + "'" +
                    ",'" + SqlEscape(HttpContext.Current.User.Identity.Name) + "'" +
                    ",GetDate()" + 
                    ",'" + SqlEscape(HttpContext.Current.User.Identity.Name) + "'" +
                    ",GetDate()" + 
                    ",GetDate()";
        }

        public string FormDataDetailGetRequestHeader()
        {
            return " ProjectCode,PatientCode,FormCode,SequenceArea,QuestionCode,EvolutionFlagCode,QuestionVisibilityCode" +
                          ",CreatedBy,CreatedDate,ModifiedBy,ModifiedDate,LastUpdate ";
        }

        public string FormDataDetailInsert()
        {
            return "";
        }

        /// <summary>
        /// Because &amp;&amp; binds tighter than ||, the second test reads (SelectedCode "1" and
        /// DefaultSelectedCode "1") or SelectedCode "0"; any other SelectedCode, or an empty list,
        /// gives false. ResponseTypeCode does not change inside the loop. For "5", "6" or "8", the
        /// first choice whose DefaultValue is "1" returns true; for other types, the first
        /// DefaultValue not equal to "" does, null included. Example: SelectedCode "0", type "2",
        /// defaults "" then "x" returns true at the second choice.
        /// </summary>
        public bool IsRetained()
        {
            if (SelectedCode == "1" && DefaultSelectedCode == "0")
            {
                return false;
            }
            else if (SelectedCode == "1" && DefaultSelectedCode == "1" || SelectedCode == "0")
            {
                for (int i = 0; i < Count; i++)
                {
                    if (ResponseTypeCode == "5" || ResponseTypeCode == "6" || ResponseTypeCode == "8")
                    {
                        if (this[i].DefaultValue == "1")
                            return true;
                    }
                    else
                    {
                        if (this[i].DefaultValue != "")
                            return true;
                    }
                }
            }
            return false;
        }

    }
}
