/*
 * Connects the product composition list, as provider, to its detail web part, as consumer, and
 * hands the list's FacultyID to a parameter control on the master page.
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
    /// <summary>
    ///	Impression de ProductCompositions.
    /// </summary>
    public partial class Modules_Projects_WebUI_ProductCompositions : Page
    {
        private void InitializeComponent()
        {
            ConnexionStatic cnxList = new ConnexionStatic();
            cnxList.Consumer = this.ProductCompositionDetail1;
            cnxList.Provider = this.ProductCompositionList1;
            WebPartManager1.StaticConnections.Add(cnxList);
        }

        protected override void OnInit(EventArgs e)
        {
            // Adds the connection to WebPartManager1 before base.OnInit raises the Init event.
            InitializeComponent();
            base.OnInit(e);

            // Needs MasterDoubleColumn to contain ParameterDoubleColumn1, castable to Parameter.
            Parameter DoubleColumn = (Parameter)Master.FindControl("MasterDoubleColumn").FindControl("ParameterDoubleColumn1");
            DoubleColumn.FacultyID = ProductCompositionList1.FacultyID;
        }
    }
}
