// ------------------------------------------------------------------------
// Modules/Projects/WebUI/FormRequest.aspx.cs
// ------------------------------------------------------------------------/
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Resources;

namespace Modules.Projects.WebUI
{
    /// <summary>
    /// Shows the project, action, patient and form codes from the query string in a single label.
    /// </summary>
    public class Modules_Projects_WebUI_FormRequest : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// A parameter that is missing from the query string shows an empty string.
        /// </summary>
        string _projectCode = "";
        string _actionCode = "";
        string _patientCode = "";
        string _formCode = "";

        /// <summary>
        /// Reads the parameters only on the first request. On a postback the new page instance
        /// starts with empty fields again, and the label keeps its earlier text through view state
        /// if view state is enabled.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                // The null check avoids calling ToString on a missing key. A key given twice
                // arrives joined by a comma; for example, ?FormCode=1&FormCode=2 gives "1,2".
                if (Request.QueryString["ProjectCode"] != null)
                    _projectCode = Request.QueryString["ProjectCode"].ToString();

                if (Request.QueryString["ActionCode"] != null)
                    _actionCode = Request.QueryString["ActionCode"].ToString();

                if (Request.QueryString["PatientCode"] != null)
                    _patientCode = Request.QueryString["PatientCode"].ToString();

                if (Request.QueryString["FormCode"] != null)
                    _formCode = Request.QueryString["FormCode"].ToString();

                // The label renders its text as HTML, so each query value is encoded while the
                // resource labels and separators stay as markup; for example, ProjectCode=A<b>
                // appears as A&lt;b&gt; rather than opening a bold tag. The labels come from the
                // Projects resources and follow the current UI culture.
                LblDetail.Text = Resources.Projects.LblProjet + ": " + HttpUtility.HtmlEncode(_projectCode) + 
                                 "</BR>ActionBelvonia: " + HttpUtility.HtmlEncode(_actionCode) + 
                                 "</BR>" + Resources.Projects.LblPatient + ": " + HttpUtility.HtmlEncode(_patientCode) 
                                 + "</BR>" + Resources.Projects.LblForm + ": " + HttpUtility.HtmlEncode(_formCode);
            }
        }
        
        protected global::System.Web.UI.WebControls.Image ImgConstruction;
        
        protected global::System.Web.UI.WebControls.Label LblDetail;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected ProfileCommon Profile
        {
            get
            {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }

		protected global::ASP.global_asax ApplicationInstance
		{
			get
			{
				return (global::ASP.global_asax)(this.Context.ApplicationInstance);
			}
		}
    }
}
