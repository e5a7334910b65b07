/*
 * Shows the detail of one document picked from a list kept in session. On the first load it builds
 * a drop-down menu with a single entry, stores the default view code from a treatment lookup in
 * session, and uses that code to show the detail panel and set the title. A web part connection
 * calls Consommation, which records the supplier's name and refreshes the detail. The document is
 * picked from CurrentViewList by the session page index, row index and a page-size parameter, so
 * those session values must hold ints before any refresh.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls ;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using skmMenu;
using Objects.Projects ;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_DocumentDetail : System.Web.UI.UserControl
    {
        protected global::Anthem.Panel PnlGlobalDetail;
        protected global::Anthem.Panel PnlMenu;
        protected global::Anthem.Label LblTitle;
        protected global::skmMenu.Menu MnuDetail;
        protected global::Anthem.Panel PnlDetail;
        protected global::Anthem.Label LblDetail;
        protected global::Anthem.Panel PnlView;
        protected global::Anthem.DataList lstData;

        #region propriete
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }
        /// <summary>
        /// Kept in session under "D_Name" so it survives postbacks and callbacks; returns an empty
        /// string before the first assignment, so the comparison in Consommation never sees null.
        /// </summary>
        public string Name
        {
            get
            {
                if (Session["D_Name"] != null)
                    return Session["D_Name"].ToString();
                else
                    return "";
            }
            set { Session["D_Name"] = value; }
        }
        /// <summary>
        /// Creates and stores an empty list on first read, so callers never get null. Because the
        /// same instance stays in session, items added to the returned list persist between
        /// requests.
        /// </summary>
        public List<Document> CurrentViewList
        {
            get
            {
                if (Session["DocumentCurrentViewList"] != null)
                {
                    return (List<Document>)Session["DocumentCurrentViewList"];
                }
                else
                {
                    Session["DocumentCurrentViewList"] = new List<Document>();
                    return (List<Document>)Session["DocumentCurrentViewList"];
                }
            }
            set { Session["DocumentCurrentViewList"] = value; }
        }

        #endregion

        #region Events
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!Page.IsPostBack)
            {
                FillMenu();
                // Read only on the first load; keeping it in session lets the menu click handler
                // and CheckMenu work from the same value.
                Session["DocumentDetailNumControl"] = BLL.CommunManager.TreatmentsGet("TreatmentCode", Objects.Commun.Commun.MANGEMENTDOCTRAIT, Profile.Theme, Profile.Culture).DefaultViewCode;
                CheckMenu((int)Session["DocumentDetailNumControl"]);
                InitializationGlobalisation();
            }
        }

        private void InitializationGlobalisation()
        {
           
        }
        #endregion

        #region Méthodes

        /// <summary>
        /// Consumer end of the web part connection named "FournisseurConsommateur"; the detail is
        /// refreshed on every call, even when the name has not changed.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageDocumant c)
        {
            if(Name != c.Name)
            {
                Name = c.Name;
            }
            FillDetail();
        }

        private void FillDetail()
        {
            List<Document> ListDocument = new List<Document>();

            Document item = new Document();
            // Number of items per view, read from parameter "03" and passed to GetIndex along with
            // the paging state.
            int nbElementView = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code","03").Value);
            // Position in CurrentViewList computed by GetIndex from the session page index, the
            // page size and the current row index.
            int index = Objects.Commun.Commun.GetIndex((int)Session["DocumentCurrentPageIndex"], nbElementView, (int)Session["DocumentCurrentIndex"]);
            // When the index is past the end of the list nothing is bound and UpdateAfterCallBack
            // is not set, so the previous display stays as it was.
            if (CurrentViewList.Count > index)
            {
                item = CurrentViewList[index];
                // A document with an empty name is left out, which leaves the list empty and hides
                // lstData below.
                if (!string.IsNullOrEmpty(item.Name))
                {
                    ListDocument.Add(item);
                }
                 
                     if (ListDocument.Count != 0) // Alim
                     {
             
             
                         lstData.DataSource = ListDocument;
                         lstData.DataBind();
                         lstData.Visible = true;
             
                         // Only one document is ever bound, so the captions are filled on item 0;
                         // each label is set only when the item template contains it.
                         if (lstData.Items[0].FindControl("LblName") != null)
                         {
                             (((Label)lstData.Items[0].FindControl("LblName"))).Text = Resources.Projects.LblDocument + " : ";
                         }
                         if (lstData.Items[0].FindControl("LblLength") != null)
                         {
                             (((Label)lstData.Items[0].FindControl("LblLength"))).Text = Resources.Projects.Lbllength + " : ";
                         }
                         if (lstData.Items[0].FindControl("LblAccesCode") != null)
                         {
                             (((Label)lstData.Items[0].FindControl("LblAccesCode"))).Text = Resources.Projects.LblConfidentiality + " : ";
                         }
                         if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                         {
                             (((Label)lstData.Items[0].FindControl("LblCreatedDate"))).Text = Resources.Projects.LblCreatedDate + " : ";
                         }
                         if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                         {
                             (((Label)lstData.Items[0].FindControl("LblModifiedDate"))).Text = Resources.Projects.LblModifieddate + " : ";
                         }
                         if (lstData.Items[0].FindControl("LblLastAccessDate") != null)
                         {
                             (((Label)lstData.Items[0].FindControl("LblLastAccessDate"))).Text = Resources.Projects.LblLastAccess + " : ";
                         }
                     }
                     else
                     {
                         lstData.Visible = false;
                     }
                     // Marks the Anthem list for re-rendering in the callback response, whether it
                     // was bound or hidden.
                     lstData.UpdateAfterCallBack = true;

            }
        }

        #endregion

        #region Menu
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);
            // The root item shows only an image whose path is built from the site path in session;
            // the real command sits in its sub item.
            MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));

        }

        private void CheckMenu(int numControl)
        {
            // Only the Detail code makes the panel visible; any other code leaves its visibility
            // as it was.
            if (numControl == (int)Objects.Commun.Commun.Control.Detail)
            {
                PnlDetail.Visible = true;
            }
            GetSelectedMenuItem(numControl);
        }

        private void GetSelectedMenuItem(int numcontrol)
        {
            // numcontrol is used as a position among the sub items. With the single Detail entry,
            // only 0 gives a title; any larger value leaves the title empty.
            if (MnuDetail.Items[0].SubItems.Count > numcontrol)
            {
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text == null ? "" : MnuDetail.Items[0].SubItems[numcontrol].Text;

            }
            else
            {
                LblTitle.Text = "";
            }
        
        }

        /// <summary>
        /// Only the "Detail" command is handled; it stores its code in session and reapplies the
        /// same visibility and title logic used on the first load.
        /// </summary>
        protected void MnuDetail_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Detail":
                    {
                        Session["DocumentDetailNumControl"] = (int)Objects.Commun.Commun.Control.Detail;
                        CheckMenu((int)Session["DocumentDetailNumControl"]);
                        break;
                    }
            }
        }
        #endregion
    }
}
