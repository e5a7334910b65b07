/*
 * Wires the medical structure list, as provider, to its detail web part, as consumer, with a
 * static connection registered while the page initialises.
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
            // The connection is added before base.OnInit raises the page's Init event.
            InitializeComponent();
            base.OnInit(e);
        }
    }
}
