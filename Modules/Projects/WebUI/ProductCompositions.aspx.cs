/*
 * Connects the product composition list, as provider, to its detail web part, as consumer, through
 * a static connection set up while the page initialises.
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
            // Registers the connection before base.OnInit raises the Init event.
            InitializeComponent();
            base.OnInit(e);
        }
    }
}
