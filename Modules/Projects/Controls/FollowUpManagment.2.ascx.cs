/*
 * A user control that shows follow-ups in a grid with filter controls and a custom pager. On the
 * first request it reads the profile's SkinColor to name the previous and next images, which it
 * keeps in hidden fields, and fills the source drop-down with patient (USER) and center (ANET)
 * entries. The filter events adjust their controls and then call PopulateGrid. Format sets
 * localized texts and themed images, shows or hides the export and pager buttons from the grid's
 * state, and prints GVPager's page number and record count in the browser's culture.
 */
using System;
using System.Xml;



using System.Web;

using System.Web.UI;

using System.Web.UI.WebControls;


using System.Globalization;


using AnthemExtensions;

using ASTreatment.Law.Folder;

using ASTreatment.DataBaseAccess;

using ASTreatment.Law.Data.Factory;

using ASTreatment.Linguistic;

using ASTreatment.Module;

using ASTreatment.Studio.Emailing;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_FollowUpManagment : ModuleUserControl
    {
        #region Page Load

        public override void Page_Load(object sender, EventArgs e)
        {
            // Setup runs only on the first request, so the drop-down entries and hidden image
            // names are not rebuilt on postbacks.
            if (!IsPostBack)
            {
                ProfileReader objProfileReader = new ProfileReader();
                string ProfileXML = objProfileReader.getProfileInformation();
                // With an empty profile string the hidden fields keep their markup values, and
                // Format still joins those values to the theme image path.
                if (ProfileXML != "")
                {
                    // The profile text is wrapped in one root element because LoadXml needs a
                    // single root, even if the text holds several sibling elements.
                    ProfileXML = "<ProfileXML> " + ProfileXML + " </ProfileXML>";
                    XmlDocument xmlDocument = new XmlDocument();
                    xmlDocument.LoadXml(ProfileXML);
                    // For a SkinColor of "Blue" this gives "Pres_Blue_36x30.gif", and Format later
                    // prefixes it with the theme image folder.
                    HiddenImgBtnPrés.Value = "Pres_" + objProfileReader.getValue(xmlDocument, "SkinColor") + "_36x30.gif";
                    HiddenImgBtnSuiv.Value = "Suiv_" + objProfileReader.getValue(xmlDocument, "SkinColor") + "_36x30.gif";
                }
                DrpSourceKey.Items.Add(new ListItem(StudioManager.getMessage(this, "", "TASTUserPatientLabel", "The Patient"), "USER"));
                DrpSourceKey.Items.Add(new ListItem(StudioManager.getMessage(this, "", "TASTInvestigatorLabel", "The Center"), "ANET"));
                // The source starts on the patient entry, so the grid's first filtered view is for
                // "USER".
                DrpSourceKey.SelectedValue = "USER";
                // The filter panel starts hidden and is shown only through ImgBtnFilterTop_Click.
                PnllFilter.Visible = false;
            }
        }
        #endregion
        #region Filter Events

        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            PopulateGrid();
        }

        protected void ChkStatus_CheckedChanged(object sender, EventArgs e)
        {
            // Checking one of the two boxes clears the other, so the "Open Only" and "Manual Only"
            // filters are never both checked after these handlers run.
            if (ChkStatus.Checked)
            {
                ChkType.Checked = false;
            }
            PopulateGrid();
        }

        protected void ChkType_CheckedChanged(object sender, EventArgs e)
        {
            if (ChkType.Checked)
            {
                ChkStatus.Checked = false;
            }
            PopulateGrid();
        }

        protected void DrpSourceKey_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The type checkbox is shown only when the source is not "USER", and the grid is
            // refreshed in both cases.
            if (DrpSourceKey.SelectedValue == "USER")
            {
                ChkType.Visible = false;
            }
            else
            {
                ChkType.Visible = true;
            }
            PopulateGrid();
        }

        protected void ImgBtnFilterTop_Click(object sender, ImageClickEventArgs e)
        {
            // LblTop's visibility holds the toggle state: the top controls and the filter panel
            // are always switched to opposite visibility. The grid is not repopulated here.
            if (LblTop.Visible == true)
            {
                LblTop.Visible = false;
                TxtFilterTop.Visible = false;
                ImgBtnFilterTop.Visible = false;
                PnllFilter.Visible = true;
            }
            else
            {
                LblTop.Visible = true;
                TxtFilterTop.Visible = true;
                ImgBtnFilterTop.Visible = true;
                PnllFilter.Visible = false;
            }
        }
        #endregion

        #region Format

        /// <summary>
        /// Reads the grid's row count, page index and page count, so it gives current results only
        /// after the grid has been bound.
        /// </summary>
        protected void Format()
        {
            #region Texts

            ImgBtnExport.ImageUrl = GetPath() + "Export.png";
            ImgBtnExport.AlternateText = StudioManager.getMessage(this, "", "TASTExportTitle", "Export");

            ImgBtnDebut.ImageUrl = GetPath() + "Deb.png";
            ImgBtnDebut.AlternateText = StudioManager.getMessage(this, "", "TASTSeeFirstLabel", "View the first one");

            ImgBtnPrevPage.ImageUrl = GetPath() + "ImgBtnPagePrés.png";
            ImgBtnPrevPage.AlternateText = StudioManager.getMessage(this, "", "TASTPrevPageTitle", "Previous page");

            // The previous and next images come from the hidden fields set in Page_Load, not from
            // fixed names.
            ImgBtnPrés.ImageUrl = GetPath() + HiddenImgBtnPrés.Value;
            ImgBtnPrés.AlternateText = StudioManager.getMessage(this, "", "TASTPrevTitle", "Previous one");

            ImgBtnSuiv.ImageUrl = GetPath() + HiddenImgBtnSuiv.Value;
            ImgBtnSuiv.AlternateText = StudioManager.getMessage(this, "", "TASTNextTitle", "Next one");

            ImgBtnNextPage.ImageUrl = GetPath() + "ImgBtnPageSuiv.png";
            ImgBtnNextPage.AlternateText = StudioManager.getMessage(this, "", "TASTNextPageTitle", "Next Page");

            ImgBtnFin.ImageUrl = GetPath() + "Fin.png";
            ImgBtnFin.AlternateText = StudioManager.getMessage(this, "", "TASTSeeLastLabel", "View the last one s");

            LblStatus.Text = StudioManager.getMessage(this, "Modules", "TastPageLabel", "Page: ");

            LblNbrItem.Text = StudioManager.getMessage(this, "Modules", "TastTotalLabel", "Total: ");

            LblTop.Text = StudioManager.getMessage(this, "", "TASTFilterTopLabel", "Top");

            ChkStatus.Text = StudioManager.getMessage(this, "Modules", "TastOpenedLabel", "Open Only");
            ChkType.Text = StudioManager.getMessage(this, "Modules", "TastManualLabel", "Manual Only");
            #endregion
            #region Functions

            #region Export

            // AccessKey carries the current module id for the export button when the grid has
            // rows. With no rows the button is hidden and the key is reset to "0". The button is
            // shown again whenever a later render finds rows.
            if (GVFollowUpsManagment.Rows.Count > 0)
            {
                ImgBtnExport.Visible = true;
                ImgBtnExport.AccessKey = giCurrentModule.ToString();
            }
            else
            {
                ImgBtnExport.Visible = false;
                ImgBtnExport.AccessKey = "0";
            }
            #endregion
            #region Pager

            #region First

            // On the first page there is nothing before it, so the first, previous-page and
            // previous buttons are hidden.
            if (GVFollowUpsManagment.PageIndex == 0)
            {
                ImgBtnDebut.Visible = false;
                ImgBtnPrevPage.Visible = false;
                ImgBtnPrés.Visible = false;
            }
            else
            {
                ImgBtnDebut.Visible = true;
                ImgBtnPrevPage.Visible = true;
                ImgBtnPrés.Visible = true;
            }
            #endregion
            #region Last
            // With 5 pages and PageIndex 4 the next and last buttons are hidden. With PageIndex 2
            // they are shown.
            if ((GVFollowUpsManagment.PageIndex == GVFollowUpsManagment.PageCount - 1) || (GVFollowUpsManagment.PageCount == 1))
            {
                ImgBtnSuiv.Visible = false;
                ImgBtnNextPage.Visible = false;
                ImgBtnFin.Visible = false;
            }
            else
            {
                ImgBtnSuiv.Visible = true;
                ImgBtnNextPage.Visible = true;
                ImgBtnFin.Visible = true;
            }
            #endregion

            #endregion
            // UserLanguages is null when the request has no Accept-Language header. The page and
            // total labels then keep only their text, and the separator is not set.
            if (Request.UserLanguages != null)
            {
                // The default is the name of the studio's current culture, built from its LCID.
                string strCulture = new CultureInfo(Convert.ToInt32(StudioManager.getCurrentCulture(this).GetLCID())).Name;
                // Only a first tag with a hyphen replaces that default. A tag such as "fr" keeps
                // the studio culture, and Split drops a trailing quality value like ";q=0.8".
                if (Request.UserLanguages[0].Contains("-"))
                {
                    strCulture = Request.UserLanguages[0].Split(';')[0].Trim();
                }
                // The culture is the whole first browser language tag, without any quality value.
                // For example, "fr-CA" gives "fr-CA". The format "#,#" groups thousands for that culture,
                // so 12345 prints as "12,345" in en-US and "12 345" in fr-FR. The format prints an
                // empty string for zero.
                LblStatus.Text = LblStatus.Text + string.Format(CultureInfo.CreateSpecificCulture(strCulture), "{0:#,#}", GVPager.PageNbr);
                LblSeparator.Text = "/";
                LblNbrItem.Text = LblNbrItem.Text + string.Format(CultureInfo.CreateSpecificCulture(strCulture), "{0:#,#}", GVPager.RecordCount);
            }
            
            #endregion
        }
        /// <summary>
        /// Joins the current theme with "/images/". A theme "Themes/Blue" gives image URLs such as
        /// "Themes/Blue/images/Export.png".
        /// </summary>
        private string GetPath()
        {
            return StudioManager.getCurrentTheme(this) + "/images/";
        }
        #endregion
    }
}
