/*
 * Edits one product at a time from a product list kept in session, moving through it by a page
 * index and a row-within-page index that are also kept in session. On the first request, Page_Load
 * works out the page count, fills the lookup lists and loads the current product through FillEdit;
 * each navigation button moves the two indexes, calls FillEdit again and makes the opener window
 * reload itself. Choosing "NEW" in a lookup list hides the product panel and shows a
 * reference-value panel; the KeyWord session value records which category that panel adds to, and
 * ImgBtnReferencielSave_Click reads it back. Molecule choices write composition records at once,
 * while the other fields are stored only by Save. Anthem's UpdateAfterCallBack flags decide which
 * controls are sent back to the browser after a callback.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Objects;
using Objects.Commun;
using Objects.Projects;
using BLL;
using Anthem;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ProductEdit : System.Web.UI.UserControl
    {
        /// <summary>
        /// Gives the per-user Theme used for list colours and the Culture passed to the composition
        /// and classification lookups.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnFin;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNew;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected global::System.Web.UI.WebControls.Panel PanelEditMenu;
        protected global::System.Web.UI.WebControls.Label LblProductCode;
        protected global::Anthem.TextBox TxtProductCode;
        protected global::System.Web.UI.WebControls.RequiredFieldValidator Val1;
        protected global::System.Web.UI.WebControls.Label LblProductLabel;
        protected global::Anthem.TextBox TxtProductLabel;
        protected global::System.Web.UI.WebControls.RequiredFieldValidator Val2;
        protected global::System.Web.UI.WebControls.Label LblChimical;
        protected global::Anthem.DropDownList DrpMolecule;
        protected global::Anthem.DropDownList DrpChimical;
        protected global::System.Web.UI.WebControls.Label LblLaboratory;
        protected global::Anthem.DropDownList DrpLaboratory;
        protected global::System.Web.UI.WebControls.Label LblTherapeuticClass1;
        protected global::Anthem.DropDownList DrpTherapeuticClass1;
        protected global::System.Web.UI.WebControls.Label LblTherapeuticClass2;
        protected global::Anthem.DropDownList DrpTherapeuticClass2;
        protected global::Anthem.CheckBox ChkCompetitor;
        protected global::Anthem.CheckBox ChkIsNotChoice;
        protected global::System.Web.UI.WebControls.Panel Pnl1;
        protected global::System.Web.UI.WebControls.Label LblDetail;
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        protected global::Anthem.Panel PnlNewProduct;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnReferencielSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnReferencielCancel;
        protected global::System.Web.UI.WebControls.Panel PnlReferencielMenu;
        protected global::System.Web.UI.WebControls.Label LblTitle;
        protected global::System.Web.UI.WebControls.Label LblLabel;
        protected global::System.Web.UI.WebControls.TextBox TxtLabel;
        protected global::System.Web.UI.WebControls.Panel Pnl;
        protected global::System.Web.UI.WebControls.Label LblDetailReferenciel;
        protected global::System.Web.UI.WebControls.Panel PnlDetailReferenciel;
        protected global::Anthem.Panel PnlNewReferenciel;

        /// <summary>
        /// The products the editor walks through, shared across requests under one session key; the
        /// getter stores and returns an empty list when none is present, so callers never get null,
        /// and an empty list simply leaves the form unfilled.
        /// </summary>
        public List<Product> CurrentViewList
        {
            get
            {
                if (Session["ProductCurrentViewList"] == null) Session["ProductCurrentViewList"] = new List<Product>();
                return (List<Product>)Session["ProductCurrentViewList"];
            }
            set { Session["ProductCurrentViewList"] = value; }
        }
        /// <summary>
        /// Reference category that the "NEW" panel adds to; the dropdown handlers set it and
        /// ImgBtnReferencielSave_Click reads it; it is an empty string until one of them has run in
        /// this session.
        /// </summary>
        public string KeyWord
	    {
		    get 
		    { 
                if (Session["E_KeyWord"] != null)
                    return Session["E_KeyWord"].ToString();
                return "";
            }
		    set { Session["E_KeyWord"] = value; }
	    }
	    /// <summary>
	    /// Products per page; 0 when the session has no value, which Page_Load treats as "no
	    /// paging" when it computes NumPage.
	    /// </summary>
	    public int RowByPage
	    {
		    get 
		    { 
                if (Session["E_RowByPage"] != null)
                    return Convert.ToInt32(Session["E_RowByPage"]);
                return 0;
            }
            set { Session["E_RowByPage"] = value; }
	    }
	    /// <summary>
	    /// Number of pages over CurrentViewList; it is computed once in Page_Load and read by the
	    /// next-page and last-page buttons.
	    /// </summary>
	    public int NumPage
	    {
		    get 
		    { 
                if (Session["E_NumPage"] != null)
                    return Convert.ToInt32(Session["E_NumPage"]);
                return 0;
            }
            set { Session["E_NumPage"] = value; }
	    }
        /// <summary>
        /// Hover behaviour and the required-field notes are set up on every request; list setup and
        /// loading the product happen only on the first request, and later postbacks rely on view
        /// state.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.ForeColor = System.Drawing.Color.White;
            LblDetail.ForeColor = System.Drawing.Color.White;
            if (!Page.IsPostBack)
            {
                // Page count is a ceiling division, for example 23 products at 10 per page gives
                // 23 / 10 = 2 with remainder 3, so NumPage = 3; 20 products gives exactly 2. If
                // RowByPage is 0, NumPage keeps whatever value the session already held.
                RowByPage = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                if (RowByPage != 0)
                    NumPage =  CurrentViewList.Count / RowByPage;
                if (RowByPage != 0)
                    if(CurrentViewList.Count % RowByPage!= 0)
                        NumPage += 1;
                // The lists must be filled before FillEdit, because FillEdit selects a product's
                // codes only when the list already holds them.
                FillDrps();
                // The session must already hold an int under ProductCurrentIndex (and under
                // ProductCurrentPageIndex, read inside FillEdit); unboxing a missing value to int
                // throws.
                FillEdit((int)Session["ProductCurrentIndex"]);
                InitializationGlobalisation();
                TxtProductLabel.Focus();
            }
            // Colours are reapplied on every request, postbacks included, and again by the
            // handlers after they rebuild a list.
            SetItemsColors();
        }
        /// <summary>
        /// Applies the theme colouring to the molecule, chemical and laboratory lists only; the
        /// therapeutic class lists are not coloured here.
        /// </summary>
        private void SetItemsColors()
        {
            Commun.SetItemColor(DrpChimical, Profile.Theme);
            Commun.SetItemColor(DrpMolecule, Profile.Theme);
            Commun.SetItemColor(DrpLaboratory, Profile.Theme);
        }
        /// <summary>
        /// Fills the chemical and laboratory lists from the reference tables and sorts them; a
        /// blank "EMPTY" item is added only when a table returned nothing, so the list is never
        /// empty, and then AddItemToDrp is called with "F" and "M" respectively.
        /// </summary>
        private void FillDrps()
        {
            Commun.FillDrpReferenciel("MOLECULE", DrpChimical);
            Commun.SortDrp(DrpChimical, true);
            if (DrpChimical.Items.Count == 0) DrpChimical.Items.Add(new ListItem("", "EMPTY"));
            Commun.AddItemToDrp(DrpChimical, "F");
            Commun.FillDrpReferenciel("LABORATORY", DrpLaboratory);
            Commun.SortDrp(DrpLaboratory, true);
            if (DrpLaboratory.Items.Count == 0) DrpLaboratory.Items.Add(new ListItem("", "EMPTY"));
            Commun.AddItemToDrp(DrpLaboratory, "M");
        }
        /// <summary>
        /// Lists only the molecules already recorded in the product's compositions, showing
        /// ChimicalLabel and using ChimicalCode as the value; the list is cleared first so repeated
        /// calls do not pile up items.
        /// </summary>
        private void FillDrpMolecule(string productCode)
        {
            DrpMolecule.Items.Clear();
            List<ProductComposition> list = new List<ProductComposition>();
            list = ProjectManager.ProductCompositionList("ProductCode", productCode, "", Profile.Culture);
            foreach (ProductComposition productComposition in list)
            {
                DrpMolecule.Items.Add(new ListItem(productComposition.ChimicalLabel, productComposition.ChimicalCode));
            }
            // A product with no composition gets a single blank "EMPTY" entry, so the list always
            // has an item before AddItemToDrp runs.
            if (DrpMolecule.Items.Count == 0) DrpMolecule.Items.Add(new ListItem("", "EMPTY"));
            Commun.AddItemToDrp(DrpMolecule, "F");
            // Marked for re-render because this method is called from callbacks as well as from
            // FillEdit.
            DrpMolecule.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Adds the hover behaviour to the eleven image buttons; it runs on every request from
        /// Page_Load.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnNew);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
            Commun.AddSurvol(ImgBtnReferencielCancel);
            Commun.AddSurvol(ImgBtnReferencielSave);
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
        }
        /// <summary>
        /// Sets localised labels, checkbox texts and tooltips; called only on the first request, so
        /// later postbacks keep them through view state.
        /// </summary>
        private void InitializationGlobalisation()
        {
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnNew.ToolTip = Resources.Commun.MnuNew;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            
            LblProductCode.Text = Resources.Projects.LblProductCode;
            LblProductLabel.Text = Resources.Projects.LblProductLabel;
            LblChimical.Text = Resources.Projects.LblChemicalName;
            LblLaboratory.Text = Resources.Projects.LblLaboratory;
            LblTherapeuticClass1.Text = Resources.Projects.LblTherapeuticClass1;
            LblTherapeuticClass2.Text = Resources.Projects.LblTherapeuticClass2;
            ChkCompetitor.Text = Resources.Projects.LblCompetitor;
            ChkIsNotChoice.Text = Resources.Projects.LblIsNotChoice;
            ImgBtnReferencielSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnReferencielCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
        }
        /// <summary>
        /// index is a row within the current page; it is turned into a position in the whole list,
        /// for example page 2 at 10 per page with row 3 gives 3 + 2 * 10 = 23. If that position is
        /// past the end of the list, nothing is changed and the form keeps what it showed before.
        /// </summary>
        private void FillEdit(int index)
        {
            int page = (int)Session["ProductCurrentPageIndex"];
            if (page != 0)
            {
                index = index + (page * RowByPage);
            }
            Product product = new Product();
            if (CurrentViewList.Count > index)
            {
                product = CurrentViewList[index];
    
                TxtProductCode.Text = product.ProductCode;
                Session["ProductSelectedProductKey"] = product.ProductCode;
    
                // The molecule list is rebuilt from this product's compositions before the
                // product's chemical code is looked up in it.
                FillDrpMolecule(product.ProductCode);
    
                TxtProductLabel.Text = product.ProductLabel;
                // Each code is selected only when the list contains it; otherwise the list keeps
                // its current selection, which may belong to the previous product.
                if (DrpMolecule.Items.FindByValue(product.ChimicalCode) != null)
                    DrpMolecule.SelectedValue = product.ChimicalCode;
                if (DrpChimical.Items.FindByValue(product.ChimicalCode) != null)
                    DrpChimical.SelectedValue = product.ChimicalCode;
                // The laboratory code is likewise selected only when the list holds it.
                if (DrpLaboratory.Items.FindByValue(product.LaboratoryCode) != null)
                    DrpLaboratory.SelectedValue = product.LaboratoryCode;
    
                // Class 1 is rebuilt and selected before class 2 is filled, because
                // FillDrpTherapeuticClass2 filters by the selected class 1 value.
                FillDrpTherapeuticClass1();
                if (DrpTherapeuticClass1.Items.FindByValue(product.TherapeuticClass1Code) != null)
                    DrpTherapeuticClass1.SelectedValue = product.TherapeuticClass1Code;

                FillDrpTherapeuticClass2();
                if (DrpTherapeuticClass2.Items.FindByValue(product.TherapeuticClass2Code) != null)
                    DrpTherapeuticClass2.SelectedValue = product.TherapeuticClass2Code;
            
                // Flags are stored as strings; only "1" checks the box, and any other value, null
                // included, leaves it unchecked.
                if (product.CompetitorFlagCode == "1")
                    ChkCompetitor.Checked = true;
                else
                    ChkCompetitor.Checked = false;
    
                if (product.IsNotChoiceFlagCode == "1")
                    ChkIsNotChoice.Checked = true;
                else
                    ChkIsNotChoice.Checked = false;

                // The two therapeutic class lists and the molecule list are already flagged for
                // re-render by their fill methods.
                TxtProductCode.UpdateAfterCallBack = true;
                TxtProductLabel.UpdateAfterCallBack = true;
                DrpChimical.UpdateAfterCallBack = true;
                TxtProductCode.UpdateAfterCallBack = true;
                DrpLaboratory.UpdateAfterCallBack = true;
                ChkCompetitor.UpdateAfterCallBack = true;
                ChkIsNotChoice.UpdateAfterCallBack = true;    			
            }
        }
        /// <summary>
        /// Runs only when the page validators pass; it writes the form back onto the list entry at
        /// the position GetIndex builds from the page index, RowByPage and row index, and if that
        /// position is past the end of the list, nothing is stored and no message is shown.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                Product product = new Product();
                int currentindex = Commun.GetIndex((int)Session["ProductCurrentPageIndex"], RowByPage, (int)Session["ProductCurrentIndex"]);
                if (CurrentViewList.Count > currentindex)
                {
                    product = CurrentViewList[currentindex];
                    product.ProductCode = TxtProductCode.Text;
                    product.ProductLabel = TxtProductLabel.Text;
                    // The molecule is read from whichever of the two molecule lists is shown.
                    product.ChimicalCode = DrpMolecule.Visible ? DrpMolecule.SelectedValue : DrpChimical.SelectedValue;
                    product.LaboratoryCode = DrpLaboratory.SelectedValue;
                    product.TherapeuticClass1Code = DrpTherapeuticClass1.SelectedValue;
                    product.TherapeuticClass2Code = DrpTherapeuticClass2.SelectedValue;
                    if (ChkCompetitor.Checked)
                        product.CompetitorFlagCode = "1";
                    else
                        product.CompetitorFlagCode = "0";
                    if (ChkIsNotChoice.Checked)
                        product.IsNotChoiceFlagCode = "1";
                    else
                        product.IsNotChoiceFlagCode = "0";
                    // Audit fields take the current server time and the signed-in user name; the
                    // two DateTime.Now calls are made separately.
                    product.ModifiedDate = DateTime.Now;
                    product.ModifiedBy = Page.User.Identity.Name;
                    product.LastUpdate = DateTime.Now;
                    // After the update call, the opener page is reloaded so that its list shows
                    // the change.
                    ProjectManager.ProductsUpadte("Update", product);
                    Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
                }
            }
        }
	    /// <summary>
	    /// Moves forward only inside the current page: it needs both a following product in the
	    /// list and a row below RowByPage - 1, for example at 10 per page, row 9 stays put and the
	    /// next-page button must be used.
	    /// </summary>
	    protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if ((Commun.GetIndex((int)Session["ProductCurrentPageIndex"], RowByPage, (int)Session["ProductCurrentIndex"]) < CurrentViewList.Count - 1) && ((int)Session["ProductCurrentIndex"] < RowByPage - 1))
            {
                Session["ProductCurrentIndex"] = (int)Session["ProductCurrentIndex"] + 1;
                FillEdit((int)Session["ProductCurrentIndex"]);
                Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            }
        }
        /// <summary>
        /// Moves back only inside the current page; at row 0 nothing happens, and it never steps
        /// onto the previous page.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ProductCurrentIndex"]>0)
            {
                Session["ProductCurrentIndex"] = (int)Session["ProductCurrentIndex"] - 1;
                FillEdit((int)Session["ProductCurrentIndex"]);
                Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            }
        }
        /// <summary>
        /// Goes to the first row of the previous page; on page 0 nothing happens.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ProductCurrentPageIndex"] != 0)
            {
                Session["ProductCurrentPageIndex"] = (int)Session["ProductCurrentPageIndex"] - 1;
                Session["ProductCurrentIndex"] = 0;
                FillEdit(0);
                Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            }
        }
        /// <summary>
        /// Goes to the first row of the next page unless the current page is already NumPage - 1,
        /// for example pages 0 to 2 when NumPage is 3.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ProductCurrentPageIndex"] != (NumPage - 1))
            {
                Session["ProductCurrentPageIndex"] = (int)Session["ProductCurrentPageIndex"] + 1;
                Session["ProductCurrentIndex"] = 0;
                FillEdit(0);
                Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            }
        }
        /// <summary>
        /// Goes to the first product of page 0 without any check.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["ProductCurrentPageIndex"] = 0;
            Session["ProductCurrentIndex"] = 0;
            FillEdit(0);
            Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
        }
        /// <summary>
        /// Goes to the first row of the last page, not to the last product, for example 23 products
        /// at 10 per page lands on page 2, row 0, which is product 20.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ProductCurrentPageIndex"] != (NumPage - 1))
            {
                Session["ProductCurrentPageIndex"] = NumPage - 1;
                Session["ProductCurrentIndex"] = 0;
                FillEdit(0);
                Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            }
        }
        /// <summary>
        /// Closes the popup window in the browser; nothing on the form is stored.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Manager.AddScriptForClientSideEval(String.Format("window.close();"));
        }
        /// <summary>
        /// Opens the product-creation page under the site path held in session, which must be set.
        /// </summary>
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProductsNew.aspx");
        }
        /// <summary>
        /// Stores a new reference value in the KeyWord category with a code from the "REFERENCIEL"
        /// counter, switches back to the product panel, then updates the list that asked for it; it
        /// does nothing if validation fails.
        /// </summary>
        protected void ImgBtnReferencielSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {  
                Referenciel referenciel = new Referenciel();
                // A new reference value is added only if no existing reference with this label is
                // found; the count is checked within the category given by the current KeyWord.
                if (!CommunManager.ReferencielsCount("Label", TxtLabel.Text, KeyWord))
                {
                    referenciel.KeyWord = KeyWord;
                    // The code comes from the counter, not from the user, so the user only types
                    // the label.
                    referenciel.Code = CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    referenciel.Label = TxtLabel.Text;
                    referenciel.CreatedDate = DateTime.Now;
                    referenciel.CreatedBy = Page.User.Identity.Name;
                    referenciel.ModifiedDate = DateTime.Now;
                    referenciel.ModifiedBy = Page.User.Identity.Name;
                    referenciel.LastUpdate = DateTime.Now;
                    CommunManager.ReferencielsInsert("Insert", referenciel);
                    PnlNewProduct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    // Only the list that asked for the new value is refilled, so the others keep
                    // the user's choices, and the new value is present before the code below
                    // tries to select it.
                    if (KeyWord == "MOLECULE")
                    {
                        Commun.FillDrpReferenciel("MOLECULE", DrpChimical);
                        Commun.SortDrp(DrpChimical, true);
                        Commun.AddItemToDrp(DrpChimical, "F");
                        ProductComposition productComposition = new ProductComposition();
                        productComposition.ProductCode = TxtProductCode.Text;
                        productComposition.ChimicalCode = referenciel.Code;
                        productComposition.CreatedDate = DateTime.Now;
                        productComposition.CreatedBy = Page.User.Identity.Name;
                        productComposition.ModifiedDate = DateTime.Now;
                        productComposition.ModifiedBy = Page.User.Identity.Name;
                        productComposition.LastUpdate = DateTime.Now;
                        // The composition record for the product and the new molecule is deleted
                        // by the "ChimicalCode" criterion and then inserted, the same sequence
                        // DrpChimical_SelectedIndexChanged uses.
                        ProjectManager.ProductCompositionDelete("ChimicalCode", productComposition);
                        ProjectManager.ProductCompositionInsert("Insert", productComposition);
                        // The molecule list is rebuilt from the compositions so that it holds the
                        // new molecule; after that the product's own list is shown and the full
                        // chemical list is hidden.
                        FillDrpMolecule(TxtProductCode.Text);
                        if (DrpChimical.Items.FindByValue(referenciel.Code) != null)
                        DrpChimical.SelectedValue = referenciel.Code;
                        if (DrpMolecule.Items.FindByValue(referenciel.Code) != null)
                            DrpMolecule.SelectedValue = referenciel.Code;
                        DrpMolecule.Visible = true;
                        DrpChimical.Visible = false;
                    }
                    else if (KeyWord == "LABORATORY")
                    {
                        // The laboratory list is refilled, sorted and given its "M" item again
                        // before the new code is selected.
                        Commun.FillDrpReferenciel("LABORATORY", DrpLaboratory);
                        Commun.SortDrp(DrpLaboratory, true);
                        Commun.AddItemToDrp(DrpLaboratory, "M");
                        if (DrpLaboratory.Items.FindByValue(referenciel.Code) != null)
                            DrpLaboratory.SelectedValue = referenciel.Code;
                    }
                    else if (KeyWord == "THERAPEUTICCLASS1")
                    {
                        // The therapeutic class lists are not refilled in this branch, so the new
                        // code is selected only if the list already holds it.
                        if (DrpTherapeuticClass1.Items.FindByValue(referenciel.Code) != null)
                            DrpTherapeuticClass1.SelectedValue = referenciel.Code;
                    }
                    else if (KeyWord == "THERAPEUTICCLASS2")
                    {
                        if (DrpTherapeuticClass2.Items.FindByValue(referenciel.Code) != null)
                            DrpTherapeuticClass2.SelectedValue = referenciel.Code;
                    }
                }
                else
                {
                    // When a value with this label already exists in the category, a message is
                    // shown, nothing is inserted and both panels keep their current visibility.
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // Both panels are re-rendered whatever branch ran, so any visibility change reaches
            // the browser.
            PnlNewProduct.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            SetItemsColors();
        }
        protected void ImgBtnReferencielCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Cancelling puts the list left on the "NEW" entry that opened the panel back on its
            // first item; the other lists keep their choices.
            if (DrpChimical.SelectedValue == "NEW")
                DrpChimical.SelectedValue = DrpChimical.Items[0].Value;
            // Items[0] is always present here, because a list whose selected value is "NEW" holds
            // at least that item.
            if (DrpLaboratory.SelectedValue == "NEW")
                DrpLaboratory.SelectedValue = DrpLaboratory.Items[0].Value;
            if (DrpTherapeuticClass1.SelectedValue == "NEW")
                DrpTherapeuticClass1.SelectedValue = DrpTherapeuticClass1.Items[0].Value;
            if (DrpTherapeuticClass2.SelectedValue == "NEW")
                DrpTherapeuticClass2.SelectedValue = DrpTherapeuticClass2.Items[0].Value;
            // Cancelling always returns to the product panel, even if the reference panel was not
            // open.
            PnlNewProduct.Visible = true;
            PnlNewReferenciel.Visible = false;
            PnlNewProduct.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// "NEW" opens the reference panel for the molecule category. Any other value is written at
        /// once as a composition of the current product, without waiting for Save, and the view
        /// then switches to the product's own molecule list with that value selected.
        /// </summary>
        protected void DrpChimical_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpChimical.SelectedValue)
            {
                case "NEW":
                    KeyWord = "MOLECULE";
                    PnlNewProduct.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;
                default:
                    ProductComposition productComposition = new ProductComposition();
                    productComposition.ProductCode = TxtProductCode.Text;
                    productComposition.ChimicalCode = DrpChimical.SelectedValue;
                    productComposition.CreatedDate = DateTime.Now;
                    productComposition.CreatedBy = Page.User.Identity.Name;
                    productComposition.ModifiedDate = DateTime.Now;
                    productComposition.ModifiedBy = Page.User.Identity.Name;
                    productComposition.LastUpdate = DateTime.Now;
                    ProjectManager.ProductCompositionDelete("ChimicalCode", productComposition);
                    ProjectManager.ProductCompositionInsert("Insert", productComposition);
                    FillDrpMolecule(TxtProductCode.Text);
                    // Colours are reapplied because FillDrpMolecule has just rebuilt the molecule
                    // items.
                    SetItemsColors();
                    if (DrpMolecule.Items.FindByValue(DrpChimical.SelectedValue) != null)
                        DrpMolecule.SelectedValue = DrpChimical.SelectedValue;
                    DrpMolecule.Visible = true;
                    DrpChimical.Visible = false;
                    PnlNewProduct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
            // The reference panel title is read for the current KeyWord in both branches; in the
            // default branch KeyWord still holds whatever category was last chosen.
            LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
        }
        /// <summary>
        /// "NEW" in the product's molecule list brings up the full chemical list so that another
        /// molecule can be picked; any other value keeps the product's list shown, and Save reads
        /// whichever list is visible.
        /// </summary>
        protected void DrpMolecule_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpMolecule.SelectedValue)
            {
                case "NEW":
                    DrpMolecule.Visible = false;
                    DrpChimical.Visible = true;
                    break;
                default:
                    DrpMolecule.Visible = true;
                    DrpChimical.Visible = false;
                    break;
            }
        }
        /// <summary>
        /// "NEW" opens the reference panel for laboratories; any other value just makes sure the
        /// product panel is shown.
        /// </summary>
        protected void DrpLaboratory_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpLaboratory.SelectedValue)
            {
                case "NEW":
                    KeyWord = "LABORATORY";
                    PnlNewProduct.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;
                default:
                    PnlNewProduct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
            LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
        }
        /// <summary>
        /// "NEW" opens the reference panel for class 1; any other value refills class 2 so that it
        /// offers only the classes under the new class 1.
        /// </summary>
        protected void DrpTherapeuticClass1_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (DrpTherapeuticClass1.SelectedValue)
            {
                case "NEW":
                    KeyWord = "THERAPEUTICCLASS1";
                    PnlNewProduct.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    break;
                default:
                    PnlNewProduct.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    FillDrpTherapeuticClass2();
                    break;
            }
            LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
            PnlNewProduct.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            SetItemsColors();
        }
        /// <summary>
        /// With a class 1 chosen, this works like the other lists. With class 1 left on "EMPTY",
        /// choosing a class 2 looks up the classification it belongs to and fills in its class 1
        /// instead of opening the panel.
        /// </summary>
        protected void DrpTherapeuticClass2_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (DrpTherapeuticClass1.SelectedValue != "EMPTY")
            {
                switch (DrpTherapeuticClass2.SelectedValue)
                {
                    case "NEW":
                        KeyWord = "THERAPEUTICCLASS2";
                        PnlNewProduct.Visible = false;
                        PnlNewReferenciel.Visible = true;
                        break;
                    default:
                        PnlNewProduct.Visible = true;
                        PnlNewReferenciel.Visible = false;
                        break;
                }
                LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");
                PnlNewProduct.UpdateAfterCallBack = true;
                PnlNewReferenciel.UpdateAfterCallBack = true;
            }
            else
            {
                Classification classification = new Classification();
                // The classification is looked up by the chosen class 2 code under the
                // "EmptyClass2Code" criterion; class 1 is changed only when the class 1 code it
                // returns is in the list.
                classification = ProjectManager.ClassificationGet("EmptyClass2Code", "", DrpTherapeuticClass2.SelectedValue, Profile.Culture);
                if (DrpTherapeuticClass1.Items.FindByValue(classification.TherapeuticClass1Code) != null)
                {
                    // The class 2 choice is kept before refilling, because
                    // FillDrpTherapeuticClass2 clears the list and its selection, and it is
                    // restored only if the filtered list still holds it.
                    string class2Code = DrpTherapeuticClass2.SelectedValue;
                    DrpTherapeuticClass1.SelectedValue = classification.TherapeuticClass1Code;
                    FillDrpTherapeuticClass2();
                    if (DrpTherapeuticClass2.Items.FindByValue(class2Code) != null)
                        DrpTherapeuticClass2.SelectedValue = class2Code;
                }
                DrpTherapeuticClass1.UpdateAfterCallBack = true;
                DrpTherapeuticClass2.UpdateAfterCallBack = true;
            }
            SetItemsColors();
        }
        /// <summary>
        /// Builds the class 1 list from all classifications with a leading "EMPTY" entry; class 1
        /// codes repeat across classifications, so each code is added only once.
        /// </summary>
        private void FillDrpTherapeuticClass1()
        {
            List<Classification> list = new List<Classification>();
            list = ProjectManager.ClassificationList("All", "", Profile.Culture);
            DrpTherapeuticClass1.Items.Clear();
            DrpTherapeuticClass1.Items.Add(new ListItem("", "EMPTY"));
            foreach (Classification classification in list)
            {
                if (DrpTherapeuticClass1.Items.FindByValue(classification.TherapeuticClass1Code) == null)
                DrpTherapeuticClass1.Items.Add(new ListItem(classification.TherapeuticClass1Label, classification.TherapeuticClass1Code));
            }
            Commun.SortDrp(DrpTherapeuticClass1, true);
            DrpTherapeuticClass1.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Builds class 2 from the classifications under the selected class 1, or from all of them
        /// when class 1 is "EMPTY"; it has no blank entry, and duplicate class 2 codes are skipped.
        /// </summary>
        private void FillDrpTherapeuticClass2()
        {
            List<Classification> list = new List<Classification>();
            if (DrpTherapeuticClass1.SelectedValue != "EMPTY")
                list = ProjectManager.ClassificationList("Class1Code", DrpTherapeuticClass1.SelectedValue, Profile.Culture);
            else
                list = ProjectManager.ClassificationList("All", "", Profile.Culture);
            DrpTherapeuticClass2.Items.Clear();
            
            foreach (Classification classification in list)
            {
                if (DrpTherapeuticClass2.Items.FindByValue(classification.TherapeuticClass2Code)==null)
                DrpTherapeuticClass2.Items.Add(new ListItem(classification.TherapeuticClass2Label, classification.TherapeuticClass2Code));
            }
            Commun.SortDrp(DrpTherapeuticClass2, true);
            DrpTherapeuticClass2.UpdateAfterCallBack = true;
        }
    }
}
