/*
 * Shows one product's details, its composition grid and the treatments that depend on it, inside a
 * user control that gets the product code through a web part connection. The code lives in session
 * under "D_ProductCode", so it persists across requests, and a dropdown menu switches between a
 * detail panel and a dependency panel, with the chosen index also kept in session. On first load
 * the menu is built, the default view is applied and the first menu entry is enabled only for
 * users with UPDATE authorization. Each time the provider sends a code, Consommation stores it and
 * then refreshes the details, compositions and dependency text, with Anthem's UpdateAfterCallBack
 * flags marking what to re-render.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Anthem;
using System.Collections.Generic;
using Objects.Commun;
using Objects.Projects;
using skmMenu;
using Objects.Users;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public class Modules_Projects_Controls_ProductDetail : System.Web.UI.UserControl
    {
        /// <summary>
        /// Fields for the server controls in the control's markup; the Anthem controls are only
        /// re-rendered during a callback when their UpdateAfterCallBack flag is set.
        /// </summary>
        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.DataList lstData;
        protected Anthem.Panel PnlView;
        protected AnthemExtensions.GridView GVCompositions;
        protected Anthem.Label LblDetail;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Label LblDep;
        protected Anthem.Panel PnlDep;
        protected Anthem.Panel PnlGlobalDetail;

        /// <summary>
        /// Casts the request profile to ProfileCommon; its Theme and Culture are passed to every
        /// lookup in this control.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)Context.Profile;
            }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Returns an empty string, never null, when no code has been stored yet; the value is
        /// shared by every request in the same session.
        /// </summary>
        public string ProductCode
        {
            get
            {
                if (Session["D_ProductCode"] != null)
                    return Session["D_ProductCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["D_ProductCode"] = value;
            }
        }
   
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs only on the first load, so the default view is not forced again on postbacks or
            // callbacks that follow a menu click.
            if (!Page.IsPostBack)
            {
                // FillMenu must run before CheckMenu and MenuAutorization, which both index into
                // the submenu items it creates.
                FillMenu();
                // The default view index for the product treatment becomes the starting value of
                // Session["ProductDetailNumControl"]; 0 selects the detail panel and 1 the
                // dependency panel.
                Session["ProductDetailNumControl"] = BLL.CommunManager.TreatmentsGet("TreatmentCode", Commun.PRODUCTTREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                CheckMenu((int)Session["ProductDetailNumControl"]);
                MenuAutorization();
            }
        }

        private void MenuAutorization()
        {

            List<TreatmentAuthorization> lstObjTreatAuth = new List<TreatmentAuthorization>();

            //Get all authorizations of the user(modules,actions,treatments)

            lstObjTreatAuth = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.PRODUCTTREAT, Profile.Culture);


            // FillMenu disables the first submenu entry, so it stays disabled unless the user
            // holds at least one UPDATE authorization for this treatment.
            foreach (TreatmentAuthorization treatAuth in lstObjTreatAuth)
            {
                //Update
                if (treatAuth.AuthorizationCode == "UPDATE")
                {
                    MnuDetail.Items[0].SubItems[0].Enabled = true;
                }
            }
        }
        #region Pratage data
        /// <summary>
        /// Consumer end of the web part connection named "FournisseurConsommateur"; the provider
        /// passes an object exposing the selected product code.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageProduct c)
        {
            if (ProductCode != c.ProductCode)
            {
                ProductCode = c.ProductCode;
            }
            // Detail and dependencies are rebuilt on every call, even when the code did not
            // change.
            FillDetail();
            if (ProductCode != null)
                FillDep(ProductCode, "PRODUCTCODE");

        }

        #endregion

        #region Dependency

        /// <summary>
        /// Sorts the caller's list in place, then keeps each ModuleCode once, in the order it first
        /// appears after the sort.
        /// </summary>
        private List<string> Nummodule(List<Treatment> lstobjtreat)
        {
            lstobjtreat.Sort(new TreatmentCollection("ModuleCode", SortDirection.Ascending.ToString()));
            List<string> lstModule = new List<string>();
            foreach (Treatment objTreat in lstobjtreat)
            {
                if (!lstModule.Contains(objTreat.ModuleCode))
                {
                    lstModule.Add(objTreat.ModuleCode);
                }
            }

            return lstModule;
        }
        /// <summary>
        /// Also re-sorts the shared list in place before filtering, so callers must not rely on its
        /// order afterwards; the returned list holds the same Treatment objects.
        /// </summary>
        private List<Treatment> GetTreatmentByModule(List<Treatment> lstobjtreat, string module)
        {
            lstobjtreat.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
            List<Treatment> lstCurrentTreat = new List<Treatment>();
            foreach (Treatment objTreat in lstobjtreat)
            {
                if (objTreat.ModuleCode == module)
                    lstCurrentTreat.Add(objTreat);
            }
            return lstCurrentTreat;
        }
        /// <summary>
        /// Expects a list sorted by Orderdep and rewrites Orderdep on the shared objects so that
        /// levels rise by at most one per item. For example, 0, 2, 2, 5 becomes 0, 1, 1, 2, because
        /// the counter only grows by one when a value exceeds the previous one.
        /// </summary>
        private void GetTreatmentPus(List<Treatment> lstobjtreat)
        {
            // Because prev starts at 0, a first item with a positive Orderdep becomes level 1, not
            // 0; for example 2, 2 becomes 1, 1.
            int i = 0;
            int prev = 0;
            foreach (Treatment objTreat in lstobjtreat)
            {
                // A value equal to or below the previous one takes the current level, so any gap
                // in the input levels is closed.
                if (objTreat.Orderdep > prev)
                {
                    i++;
                }
                // The original value is saved before being overwritten so the next item is
                // compared against the input level, not the rewritten one.
                prev = objTreat.Orderdep;
                objTreat.Orderdep = i;

            }

        }

        private void FillDep(string code, string keyWord)
        {
            List<Treatment> lstobjTreat = new List<Treatment>();
            // Treatments that use the given code under the given keyword; FillDep is called with
            // "PRODUCTCODE" and the current product code.
            lstobjTreat = Commun.DependencyList("00", keyWord, code, Profile.Culture);
            string Color = Commun.GetColorSwithTheme();
            // An empty list replaces the whole text with the empty-dependency message.
            if (lstobjTreat.Count > 0)
            {
                List<string> lstNumModule = new List<string>();
                lstNumModule = Nummodule(lstobjTreat);
                // Assigning rather than appending clears the previous product's list before the
                // header is written.
                LblDep.Text = "<span style='color: " + Color + "'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";
                foreach (string numModule in lstNumModule)
                {
                    List<Treatment> lstCurrentModuleTreat = new List<Treatment>();
                    lstCurrentModuleTreat = GetTreatmentByModule(lstobjTreat, numModule);
                    // Sorting by Orderdep is required before GetTreatmentPus, which rewrites
                    // Orderdep on these objects and so on the same objects held in lstobjTreat.
                    lstCurrentModuleTreat.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "Orderdep"));
                    GetTreatmentPus(lstCurrentModuleTreat);
                    foreach (Treatment objTreat in lstCurrentModuleTreat)

                    {
                        // Level 0 is bold with a plain dash and levels 1 to 3 get a non-breaking
                        // space before the dash; a normalized level above 3 adds no line, so
                        // deeper treatments are not shown.
                        switch (objTreat.Orderdep)
                        {
                            case 0:
                                // Only the treatment label is HTML-encoded; the color and resource
                                // strings go into the markup as they are.
                                LblDep.Text = LblDep.Text + "<span style='color: " + Color + "'><strong>" + "-" + HttpUtility.HtmlEncode(objTreat.TreatmentLabel) + "</strong></span></BR>";
                                break;
                            case 1:
                                LblDep.Text = LblDep.Text + "<span style='color: " + Color + "'>" + "&nbsp;-" + HttpUtility.HtmlEncode(objTreat.TreatmentLabel) + "</span></BR>";
                                break;
                            case 2:
                                LblDep.Text = LblDep.Text + "<span style='color: " + Color + "'>" + "&nbsp;-" + HttpUtility.HtmlEncode(objTreat.TreatmentLabel) + "</span></BR>";
                                break;
                            case 3:
                                LblDep.Text = LblDep.Text + "<span style='color: " + Color + "'>" + "&nbsp;-" + HttpUtility.HtmlEncode(objTreat.TreatmentLabel) + "</span></BR>";
                                break;



                        }
                    }
                }


            }
            else
            {
                LblDep.Text = Resources.Messages.EmptyDepandancy;
            }
        }

        #endregion

        #region  Data management


        private void FillDetail()
        {
            Product objProduct = new Product();
            List<Product> lstProduct = new List<Product>();
            // A product whose ProductCode comes back empty is treated as not found and hides the
            // data list.
            objProduct = BLL.ProjectManager.ProductsGet("ProductCode",ProductCode, Profile.Culture);
           
            if (!string.IsNullOrEmpty(objProduct.ProductCode))
            {
                lstProduct.Add(objProduct);
           }

            if (lstProduct.Count != 0)
            {
                    // The list is bound with a single product, so Items[0] is the only row the
                    // captions below are written into.
                    lstData.DataSource = lstProduct;
                    lstData.DataBind();
                    lstData.Visible = true;
                    
                    #region lstData
                    // Each FindControl is checked because the item template may not contain every
                    // caption label; missing ones are skipped.
                    if (lstData.Items[0].FindControl("LblProductCode") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblProductCode")).Text = Resources.Projects.LblProductCode + " : ";
                    }
                    if (lstData.Items[0].FindControl("LblProductLabel") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblProductLabel")).Text = Resources.Projects.LblProductLabel + " : ";
                    }
                    if (lstData.Items[0].FindControl("LblChimicalLabel") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblChimicalLabel")).Text = Resources.Projects.LblChemicalName + " : ";
                    }
                    if (lstData.Items[0].FindControl("LblFormatProduct") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblFormatProduct")).Text = Resources.Projects.LblFormatProduct + " : ";
                    }
                    if (lstData.Items[0].FindControl("LblLaboratoryLabel") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblLaboratoryLabel")).Text = Resources.Projects.LblLaboratory + " : ";
                    }
                    if (lstData.Items[0].FindControl("LblTherapeuticClass1Label") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblTherapeuticClass1Label")).Text = Resources.Projects.LblTherapeuticClass1 + " : ";
                    }
                    if (lstData.Items[0].FindControl("LblTherapeuticClass2Label") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblTherapeuticClass2Label")).Text = Resources.Projects.LblTherapeuticClass2 + " : ";
                    }
                    if (lstData.Items[0].FindControl("LblCompetitorFlagLabel") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCompetitorFlagLabel")).Text = Resources.Projects.LblCompetitor + " : ";
                    }
                    if (lstData.Items[0].FindControl("LblIsNotChoiceFlagLabel") != null)
                    {
                        ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblIsNotChoiceFlagLabel")).Text = Resources.Projects.LblIsNotChoice + " : ";
                    }
                    #endregion

                    // Reads ProductCode again from session, so the grid shows the same product as
                    // the detail list.
                    FillGvCompositions();

                    //Fill labels :created and modified
                    string Color = Commun.GetColorSwithTheme();

                    // Creator and modifier names are HTML-encoded; the dates use
                    // DateTime.ToString, which formats with the current thread culture.
                    LblDetail.Text =   "<br><span style='color: " + Color + "'><strong>" + Resources.Commun.LblCreatedBy + ": </strong></span>"
                                                + HttpUtility.HtmlEncode(objProduct.CreatedBy) + " </strong></span><br><span style='color: " + Color + "'><strong>" + Resources.Commun.LblAt + ": </strong></span>" + objProduct.CreatedDate.ToString()
                                                + " <br><span style='color: " + Color + "'><strong>" + Resources.Commun.LblModifiedBy + ": </strong></span>"
                                                + HttpUtility.HtmlEncode(objProduct.ModifiedBy) + "<br><span style='color: " + Color + "'><strong>" + Resources.Commun.LblAt + ": </strong></span>" + objProduct.ModifiedDate.ToString();
                    LblDetail.UpdateAfterCallBack = true;
              }
               else
               {
                 lstData.Visible = false;
               }
                // Set in both branches so a hidden list is also re-rendered during a callback.
                lstData.UpdateAfterCallBack = true;
        }

        #endregion


        #region  Menu management

        private void FillMenu()
        {
            Commun.SetStyleMnuCmd(MnuDetail);
            // Expects Session["SitePath"] to be set; a missing value throws when ToString is
            // called on it.
            MnuDetail.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            // Submenu positions matter: index 0 is the detail view and index 1 the dependency
            // list, matching the values used by CheckMenu and the click handler.
            MnuDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            MnuDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDependencyList, "ListDep"));
            MnuDetail.Items[0].SubItems[0].Enabled = false;
        }
        private void GetSelectedMenuItem(int numcontrol)
        {
            // An index beyond the submenu count clears the title; for example 1 shows the
            // dependency list caption and 2 gives an empty title.
            if ((MnuDetail.Items[0].SubItems.Count > numcontrol))
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text==null?"":MnuDetail.Items[0].SubItems[numcontrol].Text;
            else
                LblTitle.Text = "";

        }
        private void CheckMenu(int numControl)
        {
            // Any value other than 0 or 1 leaves both panels as they are, but the title is still
            // updated and cleared.
            switch (numControl)
            {
                case 0:
                    PnlDetail.Visible = true;
                    PnlDep.Visible = false;
                    break;
                case 1:
                    PnlDetail.Visible = false;
                    PnlDep.Visible = true;
                    break;
       
               
            }
            GetSelectedMenuItem(numControl);
        }
        #endregion

        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // The chosen index is written to session and then applied, so a later callback in the
            // same page sees the current view until the next fresh load resets it.
            switch (e.CommandName)
            {
                case "Detail":
                    Session["ProductDetailNumControl"] = 0;
                    CheckMenu((int)Session["ProductDetailNumControl"]);
                    break;
                case "ListDep":
                    Session["ProductDetailNumControl"] = 1;
                    CheckMenu((int)Session["ProductDetailNumControl"]);
                    break;
              
            }
        }

        private void FillGvCompositions()
        {
            List<ProductComposition> lst = new List<ProductComposition>();

            lst = BLL.ProjectManager.ProductCompositionList("ProductCode", ProductCode, "", Profile.Culture);
            // The composition comparer gets the direction first and the field second, giving a
            // descending order by ChimicalLabel.
            lst.Sort(new ProductCompositionCollection(System.Web.UI.WebControls.SortDirection.Descending.ToString(), "ChimicalLabel"));
            GVCompositions.DataSource = lst;
            GVCompositions.DataBind();
            // Needed so the grid is refreshed when the product changes through an Anthem callback
            // rather than a full postback.
            GVCompositions.UpdateAfterCallBack = true;
        }

      
    }
}
