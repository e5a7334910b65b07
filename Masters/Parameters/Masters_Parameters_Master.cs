using System;

namespace Masters.Parameters
{
    /// <summary>
    /// Code-behind of the Parameters masters (~/Masters/Parameters/*Column.master), which was not
    /// shipped, and base of the Administration ones, of the Interfaces master and of the call-centre
    /// ones: titles the page from the module and the treatment, as the Projects masters do.
    /// </summary>
    public class Masters_Parameters_Master : System.Web.UI.MasterPage
    {
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected void Page_Load(object sender, EventArgs e)
        {
            this.Page.Title = Resources.Messages.PageTitle_LblAppTitle;
            // The title reads "<app title> - <module> : <treatment>"; the list exports name their
            // file after the treatment.
            if ((Session["Numtraitement"] != null) && (Session["Numtraitement"].ToString().Length == 4))
            {
                string strModule = BLL.CommunManager.ReferencesGetLabel(
                        "KeyCode", Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
                string strTreat = BLL.CommunManager.ReferencesGetLabel(
                        "KeyCode", Session["Numtraitement"].ToString(), Session["EditionTreat"].ToString(), Profile.Culture);
                Page.Title = Resources.Messages.PageTitle_LblAppTitle + " - " + strModule + " : " + strTreat;
            }
        }
    }
}
