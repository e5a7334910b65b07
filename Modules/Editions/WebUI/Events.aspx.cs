/*
 * A page class that declares a web part manager and zone, an events user control, a selection
 * panel, a head and a form. Its Page_Load does nothing, so this class adds no behaviour of its own
 * beyond the typed Profile and ApplicationInstance accessors.
 */
namespace Modules.Editions.WebUI
{
    /// <summary>
    /// Summary description for WebUI
    /// </summary>
    public class Modules_Editions_WebUI_Events : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        #region Variables declaration

        #region Controls
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }
        protected System.Web.UI.HtmlControls.HtmlHead Head1;
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        protected ASP.modules_editions_controls_events_ascx Events1;
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        protected System.Web.UI.WebControls.Panel PnlSelection;
        protected System.Web.UI.HtmlControls.HtmlForm form1;
        #endregion

     #endregion
        
        #region Events
        /// <summary>
        /// Left empty: no session value or control state is set on load.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e)
        {

        }
        #endregion

    }

}
