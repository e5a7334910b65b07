/*
 * Lets the user edit one product composition, a pairing of a product with a chemical, inside a
 * popup window and step through the list that the window was opened from. The list, the page size,
 * the page count and the selected codes live in session state, so they survive postbacks; the
 * current row and current page are read from session entries this control updates but does not
 * create. On first load, Page_Load fills both dropdowns and only then calls FillEdit, which
 * selects the current row's values in them. Save and navigation handlers write a script that
 * reloads the opener window, and the chemical dropdown can switch to a second panel that adds a
 * new MOLECULE referenciel entry.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

using Objects.Commun;
using BLL;

using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ProductCompositionsEdit : System.Web.UI.UserControl
    {
        /// <summary>
        /// Typed view of the request profile, read here for the theme used by SetItemsColors and
        /// the culture used to load products.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        protected global::System.Web.UI.WebControls.Panel PnlNewProductComposition;
        protected global::System.Web.UI.WebControls.Panel PnlMenu;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNew;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnFin;
        protected global::System.Web.UI.WebControls.Panel PnlProductComposition;
        protected global::System.Web.UI.WebControls.Label LblProduct;
        protected global::System.Web.UI.WebControls.DropDownList DrpProduct;
        protected global::System.Web.UI.WebControls.Label LblChimical;
        protected global::System.Web.UI.WebControls.DropDownList DrpChimical;
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        protected global::System.Web.UI.WebControls.Label LblDetail;
        protected global::System.Web.UI.WebControls.Panel PnlNewReferenciel;
        protected global::System.Web.UI.WebControls.Panel PnlReferencielMenu;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnReferencielSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnReferencielCancel;
        protected global::System.Web.UI.WebControls.Panel Pnl;
        protected global::System.Web.UI.WebControls.Label LblTitle;
        protected global::System.Web.UI.WebControls.Label LblLabel;
        protected global::System.Web.UI.WebControls.TextBox TxtLabel;
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        protected global::System.Web.UI.WebControls.Panel PnlDetailReferenciel;
        protected global::System.Web.UI.WebControls.Label LblDetailReferenciel;

        //****************************************************************************
        //****************************************************************************
        //*********************** Properties
        //****************************************************************************
        //****************************************************************************


        public int RowByPage
        {
            set { Session["E_RowByPage"] = value; }
            get { if (Session["E_RowByPage"] != null) return Convert.ToInt32(Session["E_RowByPage"]); else return 0; }
        }

        /// <summary>
        /// Number of pages in CurrentViewList, computed once in Page_Load; it stays at its earlier
        /// session value (or 0) when RowByPage is 0.
        /// </summary>
        public int NumPage
        {
            set { Session["E_NumPage"] = value; }
            get { if (Session["E_NumPage"] != null) return Convert.ToInt32(Session["E_NumPage"]); else return 0; }
        }

        /// <summary>
        /// Rows being browsed, shared through session; the getter never returns null because on
        /// first access it stores an empty list and returns that.
        /// </summary>
        public List<ProductComposition> CurrentViewList
        {
            get
            {
                if (Session["ProductCompositionCurrentViewList"] != null)
                    return (List<ProductComposition>)Session["ProductCompositionCurrentViewList"];
                else
                {
                    Session["ProductCompositionCurrentViewList"] = new List<ProductComposition>();
                    return (List<ProductComposition>)Session["ProductCompositionCurrentViewList"];
                }

            }
            set { Session["ProductCompositionCurrentViewList"] = value; }
        }

        /// <summary>
        /// Product code of the composition being edited; an absent session entry reads as an empty
        /// string.
        /// </summary>
        public string ProductCode
        {
            get
            {
                if (Session["CompositionSelectedProductKey"] != null)
                    return Session["CompositionSelectedProductKey"].ToString();
                return "";
            }
            set { Session["CompositionSelectedProductKey"] = value; }
        }

        /// <summary>
        /// Chemical code of the composition being edited, stored the same way as ProductCode and
        /// read as an empty string when absent.
        /// </summary>
        public string ChimicalCode
        {
            get
            {
                if (Session["CompositionSelectedChimicalKey"] != null)
                    return Session["CompositionSelectedChimicalKey"].ToString();
                return "";
            }
            set { Session["CompositionSelectedChimicalKey"] = value; }
        }


        //****************************************************************************
        //****************************************************************************
        //*********************** Events
        //****************************************************************************
        //****************************************************************************


        protected void Page_Load(object sender, EventArgs e)
        {
            // These steps run on every request, postbacks included, so the hint labels are reset
            // to the required-field message even after an error message was shown.
            AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            LblDetailReferenciel.ForeColor = System.Drawing.Color.White;
            if (!IsPostBack)
            {
                // NumPage is the ceiling of Count / RowByPage: with 23 rows and 10 per page, 23 /
                // 10 gives 2 and the remainder 3 adds one, giving 3 pages; with exactly 20 rows it
                // stays 2.
                RowByPage = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                if (RowByPage != 0)
                    NumPage = CurrentViewList.Count / RowByPage;
                if (RowByPage != 0 && CurrentViewList.Count % RowByPage != 0)
                    NumPage += 1;

                // Query string codes are stored first, but FillEdit below overwrites them whenever
                // the current index points at a row of the list.
                if (Request.QueryString["ProductCode"] != null)
                    ProductCode = Request.QueryString["ProductCode"].ToString();
                if (Request.QueryString["ChimicalCode"] != null)
                    ChimicalCode = Request.QueryString["ChimicalCode"].ToString();

                // Both dropdowns must be filled before FillEdit, because it selects values among
                // their items.
                FillDrpProduct();
                FillDrp();
                // Unboxing requires the session to already hold an int under this key; a missing
                // entry throws here.
                FillEdit((int)Session["ProductCompositionCurrentIndex"]);
                InitilizationGlobalization();
                LblTitle.Text = CommunManager.ReferencielsGetLabel("KeyCode", "MOLECULE", "TITLE");
            }
            // Colors are reapplied on every request, not only on first load.
            SetItemsColors();
        }

        //****************************************************************************
        //****************************************************************************
        //*********************** FillEdit
        //****************************************************************************
        //****************************************************************************


        private void FillEdit(int index)
        {
            // Converts an index within the current page to a position in the whole list: on page 2
            // with 10 rows per page, index 4 becomes 24.
            int i = (int)Session["ProductCompositionCurrentPageIndex"];
            if (i != 0)
                index += i * RowByPage;

            ProductComposition a = new ProductComposition();
            // When the position is past the end of the list, nothing changes and the controls and
            // session codes keep their previous values.
            if (CurrentViewList.Count > index)
            {
                a = CurrentViewList[index];

                // Session codes are updated together with the dropdown selections so both describe
                // the same row.
                ProductCode = a.ProductCode;
                ChimicalCode = a.ChimicalCode;

                //Popluate DropDown
                DrpProduct.SelectedValue = a.ProductCode;
                DrpChimical.SelectedValue = a.ChimicalCode;
            }

        }

        //****************************************************************************
        //****************************************************************************
        //*********************** Globaization
        //****************************************************************************
        //****************************************************************************


        private void InitilizationGlobalization()
        {
            // Fills captions and tooltips from resource files; called only on first load, after
            // which view state keeps the texts.
            LblProduct.Text = Resources.Projects.LblProduct;
            LblChimical.Text = Resources.Projects.LblChemicalName;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblLabel.Text = Resources.Commun.LblLabel;
            ImgBtnReferencielSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnReferencielCancel.ToolTip = Resources.Commun.ImgBtnCancel;

        }

        //****************************************************************************
        //****************************************************************************
        //*********************** Golbal
        //****************************************************************************
        //****************************************************************************


        private void AddSabierToControls()
        {
            // Applies the same Commun.AddSurvol treatment to the save and cancel buttons of both
            // panels; Page_Load calls this on every request.
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);

            Commun.AddSurvol(ImgBtnReferencielCancel);
            Commun.AddSurvol(ImgBtnReferencielSave);

        }

        //****************************************************************************
        //****************************************************************************
        //*********************** Edit
        //****************************************************************************
        //****************************************************************************
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Closes the popup without saving; nothing is written back to the list or the
            // database.
            Response.Write("<body><script>window.close();</script></body>");
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // Nothing is saved unless every validator on the page passes.
            if (this.Page.IsValid)
            {
                ProductComposition a = new ProductComposition();

                // "EMPTY" is the filler that FillDrp adds when there are no chemicals, and "NEW"
                // is the value the selection handler treats as a request to add one, so neither is
                // a real code to save.
                if (DrpChimical.SelectedValue == "NEW" || DrpChimical.SelectedValue == "EMPTY")
                {
                    return;
                }

                // The list position is rebuilt from the page index, the page size and the row
                // index held in session, the same inputs FillEdit uses.
                int index = Commun.GetIndex((int)Session["ProductCompositionCurrentPageIndex"], RowByPage, (int)Session["ProductCompositionCurrentIndex"]);
                if (CurrentViewList.Count > index)
                {
                    // The item is taken from the session list and changed in place, so the browsed
                    // list shows the new codes without reloading it.
                    a = CurrentViewList[index];

                    a.ProductCode = DrpProduct.SelectedValue;
                    a.ChimicalCode = DrpChimical.SelectedValue;
                    // Created and modified fields all receive the current time and user on each
                    // save.
                    a.CreatedDate = DateTime.Now;
                    a.CreatedBy = this.Page.User.Identity.Name;
                    a.ModifiedDate = DateTime.Now;
                    a.ModifiedBy = this.Page.User.Identity.Name;
                    a.LastUpdate = DateTime.Now;
                    ProjectManager.ProductCompositionUpdate("Update", a);
                    // Reloads the opener window so it shows the saved change; this happens only
                    // when the position was inside the list.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
            }
        }

        //****************************************************************************
        //****************************************************************************
        //*********************** Colors
        //****************************************************************************
        //****************************************************************************

        private void SetItemsColors()
        {

            // Only the chemical dropdown is themed, using the theme stored in the user's profile.
            Commun.SetItemColor(DrpChimical, Profile.Theme);
        }


        //****************************************************************************
        //****************************************************************************
        //*********************** Fill Drp
        //****************************************************************************
        //****************************************************************************




        private void FillDrpProduct()
        {
            // Rebuilds the product list from scratch for the profile culture, labels as text and
            // codes as values, then sorts it.
            List<Product> list = new List<Product>();
            DrpProduct.Items.Clear();
            list = ProjectManager.ProductsList("All", Profile.Culture);
            foreach (Product a in list)
            {

                DrpProduct.Items.Add(new ListItem(a.ProductLabel, a.ProductCode));
            }
            Commun.SortDrp(DrpProduct, true);

        }

        /// <summary>
        /// Loads the MOLECULE referenciel into the chemical dropdown; an empty result gets a blank
        /// "EMPTY" item so the list always has an entry before Commun.AddItemToDrp runs.
        /// </summary>
        private void FillDrp()
        {
            Commun.FillDrpReferenciel("MOLECULE", DrpChimical);
            Commun.SortDrp(DrpChimical, true);
            if (DrpChimical.Items.Count == 0)
                DrpChimical.Items.Add(new ListItem("", "EMPTY"));
            Commun.AddItemToDrp(DrpChimical, "M");

        }

        //***********************************************
        //***************** Referenciels
        //***********************************************
        protected void ImgBtnReferencielSave_Click(object sender, ImageClickEventArgs e)
        {
            //Insert referenciel
            if (this.Page.IsValid)
            {
                Referenciel a = new Referenciel();
                // A new entry is inserted only when this label check for MOLECULE returns false;
                // otherwise the already-exists message is shown.
                if (!CommunManager.ReferencielsCount("Label", TxtLabel.Text, "MOLECULE"))
                {
                    a.KeyWord = "MOLECULE";
                    // The code comes from the "REFERENCIEL" counter rather than from the label, so
                    // two labels never share a code here.
                    a.Code = CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    a.Label = TxtLabel.Text;
                    a.CreatedDate = DateTime.Now;
                    a.CreatedBy = this.Page.User.Identity.Name;
                    a.ModifiedDate = DateTime.Now;
                    a.ModifiedBy = this.Page.User.Identity.Name;
                    a.LastUpdate = DateTime.Now;
                    CommunManager.ReferencielsInsert("Insert", a);
                    // After insertion the composition panel comes back and the chemical list is
                    // refilled, so the new entry shows up at once.
                    PnlNewProductComposition.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    FillDrp();
                    // The new code is selected only if the refilled list really contains it, which
                    // avoids setting a value absent from the items.
                    if (DrpChimical.Items.FindByValue(a.Code) != null)
                        DrpChimical.SelectedValue = a.Code;
                }
                else
                {
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // Runs even when validation fails, so the dropdown keeps its theme after any postback
            // from this panel.
            SetItemsColors();
        }

        protected void ImgBtnReferencielCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection back to the first item so "NEW" is no longer selected once the
            // referenciel panel closes.
            if (DrpChimical.Items.Count != 0)
                DrpChimical.SelectedValue = DrpChimical.Items[0].Value;
            PnlNewProductComposition.Visible = true;
            PnlNewReferenciel.Visible = false;
        }

        protected void DrpChimical_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Choosing "NEW" swaps the composition panel for the referenciel panel and puts the
            // cursor in the label box; any other value shows the composition panel again.
            switch (DrpChimical.SelectedValue)
            {
                case "NEW":
                    PnlNewProductComposition.Visible = false;
                    PnlNewReferenciel.Visible = true;
                    TxtLabel.Focus();
                    break;
                default:
                    PnlNewProductComposition.Visible = true;
                    PnlNewReferenciel.Visible = false;
                    break;
            }
        }

        //****************************************************************************
        //****************************************************************************
        //*********************** Navigation
        //****************************************************************************
        //****************************************************************************

        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            // Leaves this screen for the creation page; Session["SitePath"] must be set or
            // ToString throws.
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProductCompositionsNew.aspx");
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves only within the current page: the row index must stay below RowByPage - 1 and
            // below Count - 1, and the whole-list position must be below Count - 1. With 10 rows
            // per page and 25 rows, on page 2 (rows 20 to 24) the button stops at row index 4.
            if ((int)Session["ProductCompositionCurrentIndex"] < CurrentViewList.Count - 1 && (int)Session["ProductCompositionCurrentIndex"] < RowByPage - 1 && Commun.GetIndex((int)Session["ProductCompositionCurrentPageIndex"], RowByPage, (int)Session["ProductCompositionCurrentIndex"]) < CurrentViewList.Count - 1 && (int)Session["ProductCompositionCurrentIndex"] < RowByPage - 1)
            {
                Session["ProductCompositionCurrentIndex"] = (int)Session["ProductCompositionCurrentIndex"] + 1;
                FillEdit((int)Session["ProductCompositionCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Steps back only inside the current page; at row 0 nothing happens, and changing page
            // is done by the page buttons.
            if ((int)Session["ProductCompositionCurrentIndex"] > 0)
            {
                Session["ProductCompositionCurrentIndex"] = (int)Session["ProductCompositionCurrentIndex"] - 1;
                FillEdit((int)Session["ProductCompositionCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // On the first page the click does nothing; otherwise the page index drops by one and
            // the first row of that page is shown.
            if ((int)Session["ProductCompositionCurrentPageIndex"] != 0)
            {
                Session["ProductCompositionCurrentPageIndex"] = (int)Session["ProductCompositionCurrentPageIndex"] - 1;
                Session["ProductCompositionCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Moves to the next page unless already on page NumPage - 1, always starting at its
            // first row.
            if ((int)Session["ProductCompositionCurrentPageIndex"] != NumPage - 1)
            {
                Session["ProductCompositionCurrentPageIndex"] = (int)Session["ProductCompositionCurrentPageIndex"] + 1;
                Session["ProductCompositionCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Resets to the first row of the first page with no check, so it also works when the
            // session list is empty.
            Session["ProductCompositionCurrentPageIndex"] = 0;
            Session["ProductCompositionCurrentIndex"] = 0;
            FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the first row of the last page; when already on it, nothing changes and the
            // opener is not reloaded.
            if ((int)Session["ProductCompositionCurrentPageIndex"] != NumPage - 1)
            {
                Session["ProductCompositionCurrentPageIndex"] = NumPage - 1;
                Session["ProductCompositionCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
    }
}
