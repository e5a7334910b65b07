/*
 * Wires the medical structure list to its detail web part through a static connection, then copies
 * the list's FacultyID into a parameter control on the master page.
 */
using System;
using System.Web.Mail;
using Microsoft.VisualBasic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Modules.Projects.WebUI;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_MedicalStruct : Page
    {
        private void InitializeComponent()
        {
            ConnexionStatic cnxMedicalStructList = new ConnexionStatic();
            cnxMedicalStructList.Consumer = this.MedicalStructDetail1;
            cnxMedicalStructList.Provider = this.MedicalStructList1;
            WebPartManager1.StaticConnections.Add(cnxMedicalStructList);
        }

        protected override void OnInit(EventArgs e)
        {
            // Registers the connection before base.OnInit raises the page's Init event.
            InitializeComponent();
            base.OnInit(e);

            // The lookup expects the master to hold MasterDoubleColumn containing
            // ParameterDoubleColumn1, and that control must be of type Parameter.
            Parameter DoubleColumn = (Parameter)Master.FindControl("MasterDoubleColumn").FindControl("ParameterDoubleColumn1");
            DoubleColumn.FacultyID = MedicalStructList1.FacultyID;

        }
    }
}
