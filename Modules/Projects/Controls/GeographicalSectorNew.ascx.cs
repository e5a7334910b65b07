/*
 * Form control for creating a geographical sector from a code, a label and two further text
 * fields. Page_Load resets the status label on every request and, on first load, localizes
 * captions and focuses the code box. Saving checks the validators and then asks ProjectManager,
 * with the entered code and label, whether a matching sector exists. It either shows a message or
 * inserts the sector, reloads the opener window and clears the form, and Cancel closes the popup
 * window.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using BLL;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_GeographicalSectorNew : UserControl
    {
        #region Properties

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        #endregion Properties

        #region Events

        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            // Rewritten on every request, so a duplicate message shown after a save lasts only
            // until the next postback.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            if (!Page.IsPostBack)
            {
                InitializationGlobalisation();
                TxtCode.Focus();
                // Client-side keypress guard that refuses keystrokes once the label holds 100 or
                // more characters.
                TxtLabel.Attributes.Add("onkeypress", "if(this.value.length >= 100) return false;");
            }
        }
        #endregion

        #region Functions

        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
        }

        private void InitializationGlobalisation()
        {
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblCode.Text = Resources.Projects.LblCode;
            LblLabel.Text = Resources.Projects.LblLabel;
            LblIMS.Text = Resources.Projects.LblIMS;
            LblETMS.Text = Resources.Projects.LblETMS;
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // Stops here when a required-field validator failed, so nothing is checked or
            // inserted.
            if (!Page.IsValid) return;
            if (ProjectManager.GeographicalSectorsCount("Label", TxtCode.Text, TxtLabel.Text, ""))
            {
                LblDetail.Visible = true;
                LblDetail.Text = Resources.Messages.MsgExistData;
            }
            else
            {
                var objGeographicalSector = new GeographicalSector();
                objGeographicalSector.SectorCode = TxtCode.Text;
                // The new code is stored in session under the selected-sector key before the
                // insert runs.
                Session["GeographicalSectorSelectedSectorKey"] = objGeographicalSector.SectorCode;
                objGeographicalSector.Label = TxtLabel.Text;
                objGeographicalSector.IMS = TxtIMS.Text;
                objGeographicalSector.ETMS = TxtETMS.Text;        
                // Creation and modification stamps use the same user, each taking the current time
                // from its own DateTime.Now read.
                objGeographicalSector.CreatedDate = DateTime.Now;
                objGeographicalSector.CreatedBy = Page.User.Identity.Name;
                objGeographicalSector.ModifiedDate = DateTime.Now;
                objGeographicalSector.ModifiedBy = Page.User.Identity.Name;
                objGeographicalSector.LastUpdate = DateTime.Now;
                ProjectManager.GeographicalSectorInsert("Insert", objGeographicalSector);
                // Reloads the opener page by reassigning its own location, so it shows the new
                // sector; the form is then cleared for another entry.
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                InitializData();
            }
        }

        private void InitializData()
        {
            TxtCode.Text = "";
            TxtLabel.Text = "";
            TxtIMS.Text = "";
            TxtETMS.Text = "";
        }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Only writes a closing script; nothing is saved or cleared.
            Response.Write("<body><script>window.close();</script></body>");
        }

        #endregion Functions
    }
}
