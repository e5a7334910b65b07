/*
 * Runs a popup form that creates a product. On first load it fills the chemical, laboratory and
 * two therapeutic-class drop-downs. On save it checks that the code is unused, inserts the product
 * and its composition row, clears the form and reloads the window that opened it. Choosing the
 * "NEW" value in a list hides the product panel and shows a panel for entering a new referential
 * label. The kind of entry being added is kept in session through KeyWord, so it survives the
 * Anthem callbacks between choosing and saving. The class 2 list is filtered by the class 1
 * selection, and choosing a class 2 while class 1 is empty fills in its parent.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Drawing;
using System.Data.SqlClient;
using Resources;
using Anthem;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    /// <summary>Contrôle pour Produit Nouveau</summary>
    public partial class Modules_Projects_Controls_ProductNew : System.Web.UI.UserControl
    {
        /// <summary>
        /// Casts the HTTP context's profile; its Theme sets the item colours and its Culture picks
        /// the language of the classification labels.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Product entry panel. Each handler that changes its visibility gives PnlNewReferenciel
        /// the opposite value, so only one of the two panels shows at a time.
        /// </summary>
        protected global::Anthem.Panel PnlNewProduct;
        protected global::Anthem.Panel PanelEditMenu;
        protected global::Anthem.ImageButton ImgBtnSave;
        protected global::Anthem.ImageButton ImgBtnCancel;
        protected global::Anthem.Panel Pnl1;
        protected global::Anthem.Label LblProductCode;
        protected global::Anthem.TextBox TxtProductCode;
        protected global::Anthem.RequiredFieldValidator Val1;
        protected global::Anthem.Label LblProductLabel;
        protected global::Anthem.TextBox TxtProductLabel;
        protected global::Anthem.RequiredFieldValidator Val2;
        protected global::Anthem.Label LblChimical;
        protected global::Anthem.DropDownList DrpChimical;
        protected global::Anthem.Label LblLaboratory;
        protected global::Anthem.DropDownList DrpLaboratory;
        protected global::Anthem.Label LblTherapeuticClass1;
        protected global::Anthem.DropDownList DrpTherapeuticClass1;
        protected global::Anthem.Label LblTherapeuticClass2;
        protected global::Anthem.DropDownList DrpTherapeuticClass2;
        protected global::Anthem.CheckBox ChkCompetitor;
        protected global::Anthem.CheckBox ChkIsNotChoice;
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        protected global::Anthem.Label LblDetail;
        /// <summary>
        /// Panel where a new referential label is typed into TxtLabel and saved under the current
        /// KeyWord.
        /// </summary>
        protected global::Anthem.Panel PnlNewReferenciel;
        protected global::System.Web.UI.WebControls.Panel PnlReferencielMenu;
        protected global::Anthem.ImageButton ImgBtnReferencielSave;
        protected global::Anthem.ImageButton ImgBtnReferencielCancel;
        protected global::System.Web.UI.WebControls.Panel Pnl;
        protected global::Anthem.Label LblTitle;
        protected global::System.Web.UI.WebControls.Label LblLabel;
        protected global::System.Web.UI.WebControls.TextBox TxtLabel;
        protected global::System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        protected global::System.Web.UI.WebControls.Panel PnlDetailReferenciel;
        protected global::Anthem.Label LblDetailReferenciel;

        #region Properties

        /// <summary>
        /// Mot Clé
        /// </summary>
        public string KeyWord
        {
            // Returns an empty string when the session key is missing, so the keyword comparisons
            // in the save handler simply match nothing instead of throwing.
            get
            {
                if (Session["N_KeyWord"] != null)
                    return Session["N_KeyWord"].ToString();
                else
                    return "";
            }
            set
            {
                // Stored in session rather than view state, so every instance of this control in
                // the same session shares the value. The change handlers write it when "NEW" is
                // chosen, and the referential save and the title lookups read it.
                Session["N_KeyWord"] = value;
            }
        }

        #endregion

        #region Methods

        /// <summary>Initialisation du contrôle</summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Hover effects are attached on every request, including postbacks and callbacks.
            AddSabierToControls();

            // Both message labels go back to the required-field text on each load. Event handlers
            // run after Page_Load, so a duplicate message only shows on the request whose handler
            // sets it again.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetailReferenciel.Text = Resources.Messages.MsgRequiredField;

            LblDetailReferenciel.ForeColor = Color.White;
            LblDetail.ForeColor = Color.White;
            // Lists and texts are built only on the first request; later requests rely on view
            // state to keep items and selections.
            if (!Page.IsPostBack)
            {
                // Class 2 is filled after class 1 because FillDrpTherapeuticClass2 filters on
                // DrpTherapeuticClass1.SelectedValue.
                FillDrps();
                FillDrpTherapeuticClass1();
                FillDrpTherapeuticClass2();

                InitializationGlobalisation();

                TxtProductCode.Focus();
            }
            // Runs outside the first-load test because list item attributes are not kept in view
            // state, so colours must be applied again on each request.
            SetItemsColors();
        }
        /// <summary>
        /// Mettre de la couleur sur les DropDowmList
        /// </summary>
        private void SetItemsColors()
        {
            Objects.Commun.Commun.SetItemColor(DrpChimical, Profile.Theme);
            Objects.Commun.Commun.SetItemColor(DrpLaboratory, Profile.Theme);
        }
        /// <summary>
        /// Remplir les listes déroulantes
        /// </summary>
        private void FillDrps()
        {
            // Fills the chemical list from the "MOLECULE" referential and sorts it. The "EMPTY"
            // placeholder is added only when the list came back empty, which makes the save
            // handler refuse to save. AddItemToDrp runs after the sort, so the sort does not move
            // its item.
            Objects.Commun.Commun.FillDrpReferenciel("MOLECULE", DrpChimical);
            Objects.Commun.Commun.SortDrp(DrpChimical, true);
            if (DrpChimical.Items.Count == 0)
                DrpChimical.Items.Add(new ListItem("", "EMPTY"));
            Objects.Commun.Commun.AddItemToDrp(DrpChimical, "F");


            // Same steps for the laboratory list, using the "LABORATORY" referential and the "M"
            // argument.
            Objects.Commun.Commun.FillDrpReferenciel("LABORATORY", DrpLaboratory);
            Objects.Commun.Commun.SortDrp(DrpLaboratory, true);
            if (DrpLaboratory.Items.Count == 0)
                DrpLaboratory.Items.Add(new ListItem("", "EMPTY"));
            Objects.Commun.Commun.AddItemToDrp(DrpLaboratory, "M");
        }
        /// <summary>
        /// Ajout Survol 
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnReferencielCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnReferencielSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }
        /// <summary>
        /// Initialisation de la Globalisation
        /// </summary>
        private void InitializationGlobalisation()
        {
            // Resource texts are set only on first load; view state keeps them on later requests.
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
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

        }
        /// <summary>Button Save Click</summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Val1 and Val2 require the product code and label. Without them the click does
            // nothing and the validator messages show.
            if (this.Page.IsValid)
            {
                // A placeholder selection in any of the four lists ends the save silently, with no
                // message.
                if (DrpChimical.SelectedValue == "EMPTY")
                    return;
                if (DrpLaboratory.SelectedValue == "EMPTY")
                    return;
                if (DrpTherapeuticClass1.SelectedValue == "EMPTY")
                    return;
                if (DrpTherapeuticClass2.SelectedValue == "EMPTY")
                    return;

                // ProductsCount returns true when the code already exists. For example, typing a
                // code that is already stored skips the insert and shows LblProductsExiste.
                if (!BLL.ProjectManager.ProductsCount("Count", TxtProductCode.Text))
                {
                    Product Product = new Product();

                    Product.ProductCode = TxtProductCode.Text;
                    // The new code is put in session before the insert, so it stays set even if
                    // the insert fails.
                    Session["ProductSelectedProductKey"] = Product.ProductCode;
                    Product.ProductLabel = TxtProductLabel.Text;
                    Product.ChimicalCode = DrpChimical.SelectedValue;
                    Product.LaboratoryCode = DrpLaboratory.SelectedValue;
                    Product.TherapeuticClass1Code = DrpTherapeuticClass1.SelectedValue;
                    Product.TherapeuticClass2Code = DrpTherapeuticClass2.SelectedValue;
                    // Both check boxes are stored as the strings "1" or "0".
                    if (ChkCompetitor.Checked)
                        Product.CompetitorFlagCode = "1";
                    else
                        Product.CompetitorFlagCode = "0";
                    if (ChkIsNotChoice.Checked)
                        Product.IsNotChoiceFlagCode = "1";
                    else
                        Product.IsNotChoiceFlagCode = "0";

                    // DateTime.Now is read separately for each field, so the stamps can differ by
                    // a few ticks.
                    Product.CreatedDate = DateTime.Now;
                    Product.CreatedBy = Page.User.Identity.Name;
                    Product.ModifiedDate = DateTime.Now;
                    Product.ModifiedBy = Page.User.Identity.Name;
                    Product.LastUpdate = DateTime.Now;

                    // The product row is inserted before its composition row, which refers to it
                    // by ProductCode.
                    BLL.ProjectManager.ProductsInsert("Insert", Product);

                    //***** ProductComposition
                    ProductComposition ProductComposition = new ProductComposition();

                    // The composition pairs the new product code with the chemical chosen in
                    // DrpChimical.
                    ProductComposition.ProductCode = TxtProductCode.Text;
                    ProductComposition.ChimicalCode = DrpChimical.SelectedValue;

                    ProductComposition.CreatedDate = DateTime.Now;
                    ProductComposition.CreatedBy = Page.User.Identity.Name;
                    ProductComposition.ModifiedDate = DateTime.Now;
                    ProductComposition.ModifiedBy = Page.User.Identity.Name;
                    ProductComposition.LastUpdate = DateTime.Now;

                    // The delete runs with the same object just before the insert; the
                    // "ChimicalCode" mode string chooses which rows the manager removes.
                    BLL.ProjectManager.ProductCompositionDelete("ChimicalCode", ProductComposition);
                    BLL.ProjectManager.ProductCompositionInsert("Insert", ProductComposition);

                    // After a successful insert the form is cleared so another product can be
                    // entered. The chemical and laboratory selections are kept.
                    InitializData();

                    // Reloads the opener page through an Anthem client script so it shows the new
                    // product; this popup stays open.
                    Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
                }
                else
                {
                    // Made visible with the duplicate text; the next Page_Load sets it back to the
                    // required-field text.
                    LblDetail.Visible = true;
                    LblDetail.Text = Resources.Projects.LblProductsExiste;
                }
            }
        }
        /// <summary>
        /// Initializer les données du controle
        /// </summary>
        private void InitializData()
        {
            TxtProductCode.Text = "";
            TxtProductLabel.Text = "";
            ChkCompetitor.Checked = false;
            ChkIsNotChoice.Checked = false;
            // The FindByValue test keeps SelectedValue from being set to a value the list lacks,
            // which a DropDownList rejects with an exception. Class 2 is then refilled with every
            // class, because class 1 is now "EMPTY".
            if (DrpTherapeuticClass1.Items.FindByValue("EMPTY") != null)
            {
                DrpTherapeuticClass1.SelectedValue = "EMPTY";
                FillDrpTherapeuticClass2();
            }
        }
        /// <summary>Cancel</summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Closes the popup on the client without saving anything.
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }
        /// <summary>
        /// Sauvgarder un nouveau referenciel
        /// </summary>
        protected void ImgBtnReferencielSave_Click(object sender, ImageClickEventArgs e)
        {
            // RequiredFieldValidator3 requires TxtLabel to be filled.
            if (this.Page.IsValid)
            {
                // The object is created before the duplicate check but used only when the label is
                // new.
                Objects.Commun.Referenciel referenciel = new Objects.Commun.Referenciel();

                // The duplicate check compares the label only within the current keyword, so the
                // same label can exist under two keywords.
                if (!BLL.CommunManager.ReferencielsCount("Label", TxtLabel.Text, KeyWord))
                {
                    referenciel.KeyWord = KeyWord;
                    // The new code is taken from the "REFERENCIEL" counter and stored as text; the
                    // lists are then searched by this string.
                    referenciel.Code = BLL.CommunManager.CountersAllocNum("REFERENCIEL").ToString(); ;
                    referenciel.Label = TxtLabel.Text;

                    referenciel.CreatedDate = DateTime.Now;
                    referenciel.CreatedBy = Page.User.Identity.Name;
                    referenciel.ModifiedDate = DateTime.Now;
                    referenciel.ModifiedBy = Page.User.Identity.Name;
                    referenciel.LastUpdate = DateTime.Now;

                    BLL.CommunManager.ReferencielsInsert("Insert", referenciel);

                    // Returns to the product panel once the entry is stored.
                    PnlNewProduct.Visible = true;
                    PnlNewReferenciel.Visible = false;

                    // Only the list that asked for the new entry is reloaded, so the other lists
                    // keep the user's choices.
                    if (KeyWord == "MOLECULE")
                    {
                        Objects.Commun.Commun.FillDrpReferenciel("MOLECULE", DrpChimical);
                        Objects.Commun.Commun.SortDrp(DrpChimical, true);
                        Objects.Commun.Commun.AddItemToDrp(DrpChimical, "F");
                        if (DrpChimical.Items.FindByValue(referenciel.Code) != null)
                            DrpChimical.SelectedValue = referenciel.Code;
                    }
                    else
                        if (KeyWord == "LABORATORY")
                        {
                            Objects.Commun.Commun.FillDrpReferenciel("LABORATORY", DrpLaboratory);
                            Objects.Commun.Commun.SortDrp(DrpLaboratory, true);
                            Objects.Commun.Commun.AddItemToDrp(DrpLaboratory, "M");
                            if (DrpLaboratory.Items.FindByValue(referenciel.Code) != null)
                                DrpLaboratory.SelectedValue = referenciel.Code;
                        }
                        else
                            if (KeyWord == "THERAPEUTICCLASS1")
                            {
                                if (DrpTherapeuticClass1.Items.FindByValue(referenciel.Code) != null)
                                    DrpTherapeuticClass1.SelectedValue = referenciel.Code;
                            }
                            else
                                if (KeyWord == "THERAPEUTICCLASS2")
                                    if (DrpTherapeuticClass2.Items.FindByValue(referenciel.Code) != null)
                                        DrpTherapeuticClass2.SelectedValue = referenciel.Code;

                    // The label box is cleared only after a successful insert, so a duplicate
                    // label stays in the box for editing.
                    TxtLabel.Text = "";
                }
                else
                {
                    // The duplicate message shows in the referential panel, which stays visible.
                    LblDetailReferenciel.Visible = true;
                    LblDetailReferenciel.Text = Resources.Messages.MsgExistData;
                }
            }
            // Colours and panel refresh run whether or not the page was valid, so Anthem always
            // sends both panels back.
            SetItemsColors();
            PnlNewProduct.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Quitter l'enregistrement d'un nouveau Referenciel et revenir au menu principal
        /// </summary>
        protected void ImgBtnReferencielCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Each list goes back to its first item so that "NEW" is no longer selected; otherwise
            // choosing "NEW" again would not change the value and would raise no change event. The
            // Count tests avoid an index error on an empty list.
            if (DrpChimical.Items.Count != 0)
                DrpChimical.SelectedValue = DrpChimical.Items[0].Value;
            if (DrpLaboratory.Items.Count != 0)
                DrpLaboratory.SelectedValue = DrpLaboratory.Items[0].Value;
            if (DrpTherapeuticClass1.Items.Count != 0)
                DrpTherapeuticClass1.SelectedValue = DrpTherapeuticClass1.Items[0].Value;
            if (DrpTherapeuticClass2.Items.Count != 0)
                DrpTherapeuticClass2.SelectedValue = DrpTherapeuticClass2.Items[0].Value;

            PnlNewProduct.Visible = true;
            PnlNewReferenciel.Visible = false;

            PnlNewProduct.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Rafraichir les composants liés à l'index de la drop DrpChimical
        /// </summary>
        protected void DrpChimical_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only the "NEW" value records a keyword and shows the referential panel; any other
            // value just shows the product panel.
            switch (DrpChimical.SelectedValue)
            {
                case "NEW":

                    KeyWord = "MOLECULE";

                    PnlNewProduct.Visible = false;
                    PnlNewReferenciel.Visible = true;

                    break;

                default:

                    PnlNewProduct.Visible = true;
                    PnlNewReferenciel.Visible = false;

                    break;
            }

            // The title is looked up with whatever KeyWord is in session, so in the default branch
            // it uses the keyword stored by an earlier "NEW" choice.
            LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");

            // Anthem sends back only controls flagged this way, so both panels and the title must
            // be flagged for the switch to appear.
            PnlNewProduct.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            LblTitle.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Rafraichir les composants liés à l'index de la drop DrpLaboratory
        /// </summary>
        protected void DrpLaboratory_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Same panel switch as the chemical handler, with keyword "LABORATORY".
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

            LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");

            PnlNewProduct.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            LblTitle.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Rafraichir les composants liés à l'index de la drop DrpTherapeuticClass1
        /// </summary>
        protected void DrpTherapeuticClass1_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Same switch for class 1. For an ordinary value, class 2 is also refilled so it lists
            // only the children of the new class 1.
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

            LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");

            PnlNewProduct.UpdateAfterCallBack = true;
            PnlNewReferenciel.UpdateAfterCallBack = true;
            LblTitle.UpdateAfterCallBack = true;
            // Class 2 was rebuilt, so its item colours are applied again along with the others.
            SetItemsColors();
        }

        /// <summary>
        /// Rafraichir les composants liés à l'index de la drop DrpTherapeuticClass2
        /// </summary>
        protected void DrpTherapeuticClass2_SelectedIndexChanged(object sender, EventArgs e)
        {
            // With class 1 set, class 2 acts like the other lists. With class 1 still "EMPTY",
            // choosing a class 2 fills in its parent instead.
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
                LblTitle.Text = BLL.CommunManager.ReferencielsGetLabel("KeyCode", KeyWord, "TITLE");

                PnlNewProduct.UpdateAfterCallBack = true;
                PnlNewReferenciel.UpdateAfterCallBack = true;
                LblTitle.UpdateAfterCallBack = true;
            }
            else
            {
                Objects.Projects.Classification Classification = new Objects.Projects.Classification();
                // The "EmptyClass2Code" lookup fetches the classification of the chosen class 2
                // code in the profile's culture; its TherapeuticClass1Code is the parent to
                // select.
                Classification = BLL.ProjectManager.ClassificationGet("EmptyClass2Code", "", DrpTherapeuticClass2.SelectedValue, Profile.Culture);

                // The parent is selected only if it is in the list, which avoids the out-of-range
                // exception. The refill that follows rebuilds class 2, and the chosen entry is
                // selected again afterwards.
                if (DrpTherapeuticClass1.Items.FindByValue(Classification.TherapeuticClass1Code) != null)
                {
                    // Worked case: class 1 is "EMPTY" and class 2 lists every class. The user
                    // picks X, whose parent is P. Class 1 becomes P, class 2 is refilled with P's
                    // children, and X is selected again. The saved code is needed because the
                    // refill clears the selection.
                    string class2Code = DrpTherapeuticClass2.SelectedValue;
                    DrpTherapeuticClass1.SelectedValue = Classification.TherapeuticClass1Code;
                    FillDrpTherapeuticClass2();
                    if (DrpTherapeuticClass2.Items.FindByValue(class2Code) != null)
                        DrpTherapeuticClass2.SelectedValue = class2Code;
                }
                // Both lists are sent back, since either may have changed.
                DrpTherapeuticClass1.UpdateAfterCallBack = true;
                DrpTherapeuticClass2.UpdateAfterCallBack = true;
            }
            SetItemsColors();
        }

        /// <summary>
        /// Remplir la liste droupdown DrpTherapeuticClass1
        /// </summary>
        private void FillDrpTherapeuticClass1()
        {
            // The "All" query returns class 1 and class 2 pairs, so a class 1 code repeats once
            // per child. FindByValue removes the repeats; for example, rows (A,a1), (A,a2), (B,b1)
            // give the items EMPTY, A and B.
            List<Objects.Projects.Classification> Classifications = new List<Objects.Projects.Classification>();
            Classifications = BLL.ProjectManager.ClassificationList("All", "", Profile.Culture);

            DrpTherapeuticClass1.Items.Clear();
            // The "EMPTY" placeholder is added before sorting; where it ends up depends on
            // SortDrp.
            DrpTherapeuticClass1.Items.Add(new ListItem("", "EMPTY"));
         
            foreach (Objects.Projects.Classification Classification in Classifications)
                if (DrpTherapeuticClass1.Items.FindByValue(Classification.TherapeuticClass1Code) == null)
                {
                    DrpTherapeuticClass1.Items.Add(new ListItem(Classification.TherapeuticClass1Label, Classification.TherapeuticClass1Code));
                }

            Objects.Commun.Commun.SortDrp(DrpTherapeuticClass1, true);
            // Flagged so the list is sent back when filled during a callback.
            DrpTherapeuticClass1.UpdateAfterCallBack = true;

        }
        /// <summary>
        /// Remplir la liste droupdown DrpTherapeuticClass2
        /// </summary>
        private void FillDrpTherapeuticClass2()
        {
            List<Objects.Projects.Classification> Classifications = new List<Objects.Projects.Classification>();
            // Filters by the selected class 1, or lists every class 2 when class 1 is "EMPTY".
            if (DrpTherapeuticClass1.SelectedValue != "EMPTY")
                Classifications = BLL.ProjectManager.ClassificationList("Class1Code", DrpTherapeuticClass1.SelectedValue, Profile.Culture);
            else
                Classifications = BLL.ProjectManager.ClassificationList("All", "", Profile.Culture);

            // The list is cleared before refilling, so the earlier selection is lost; callers that
            // need it save the code first.
            DrpTherapeuticClass2.Items.Clear();

            // FindByValue skips repeats, so a class 2 code shared by rows of different parents
            // shows once, under the label of its first row.
            foreach (Objects.Projects.Classification Classification in Classifications)
                if (DrpTherapeuticClass2.Items.FindByValue(Classification.TherapeuticClass2Code) == null)
                {
                    DrpTherapeuticClass2.Items.Add(new ListItem(Classification.TherapeuticClass2Label, Classification.TherapeuticClass2Code));
                }

            Objects.Commun.Commun.SortDrp(DrpTherapeuticClass2, true);
            // Flagged so the rebuilt list reaches the browser when this runs inside a change or
            // save callback.
            DrpTherapeuticClass2.UpdateAfterCallBack = true;

        }
        #endregion
    }
}
