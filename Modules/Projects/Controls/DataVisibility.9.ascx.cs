/*
 * Handles sorting, selection, row binding and filtering for a sector grid and a medical structure
 * grid. The sort expression and direction are kept in ViewState, and setting an expression equal
 * to the one stored flips the direction, which is how repeated header clicks switch between ASC
 * and DESC. A filter click selects a fresh DataView, turns the filled text boxes into a RowFilter,
 * saves that string in ViewState and rebinds. A sort click selects again, re-applies the saved
 * RowFilter and sets the Sort string, so a sort keeps the last filter that was applied. Row-bound
 * handlers hide a label in each data row and add a delete confirmation to its button.
 */
using System;
using System.Data;
using System.Drawing;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.Configuration;
using Anthem;
using AnthemExtensions;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
    {
        #region Props
        /// <summary>
        /// ViewState keys for the sector grid; VIEW_DATA_SOURCE holds the last applied RowFilter
        /// string, not the data itself.
        /// </summary>
        public const string VIEW_SORTEXPRESSION_SECTOR = "VIEW_SORTEXPRESSION_SECTOR";
        public const string VIEW_SORTDIRECTION_SECTOR = "VIEW_SORTDIRECTION_SECTOR";
        public const string VIEW_FILTER_SECTORLABEL = "VIEW_FILTER_SECTORLABEL";
        public const string VIEW_FILTER_SECTORIMS = "VIEW_FILTER_SECTORIMS";
        public const string VIEW_FILTER_SECTORETMS = "VIEW_FILTER_SECTORETMS";
        public const string VIEW_DATA_SOURCE = "VIEW_DATA_SOURCE";

        /// <summary>
        /// The matching keys for the medical structure grid, with VIEW_DATA_SOURCE_MSTRUCT holding
        /// its last RowFilter.
        /// </summary>
        public const string VIEW_SORTEXPRESSION_MSTRUCT = "VIEW_SORTEXPRESSION_MSTRUCT";
        public const string VIEW_SORTDIRECTION_MSTRUCT = "VIEW_SORTDIRECTION_MSTRUCT";
        public const string VIEW_FILTER_MSTRUCT_CORPORATENAME = "VIEW_FILTER_MSTRUCT_CORPORATENAME";
        public const string VIEW_FILTER_MSTRUCT_STRUCTTYPE = "VIEW_FILTER_MSTRUCT_STRUCTTYPE";
        public const string VIEW_FILTER_MSTRUCT_PHONE = "VIEW_FILTER_MSTRUCT_PHONE";
        public const string VIEW_FILTER_MSTRUCT_ADDRESS = "VIEW_FILTER_MSTRUCT_ADDRESS";
        public const string VIEW_FILTER_MSTRUCT_SECTOR = "VIEW_FILTER_MSTRUCT_SECTOR";
        public const string VIEW_DATA_SOURCE_MSTRUCT = "VIEW_DATA_SOURCE_MSTRUCT";

        #endregion
        protected void Page_Load(object sender, EventArgs e)
        {
            // On the first load the stored expressions are empty, so the setters see no match, do
            // not toggle, and the directions keep their Ascending default.
            if (!IsPostBack)
            {
                this.GridViewSortExpression = "Label";
                this.GridViewSortExpression3 = "CorporateName";
            }
        }
        #region ViewState
        //SECTOR
        protected virtual string GridViewSortExpression
        {
            // You could also perhaps use a property value stored in Session.
            get
            {
                // Falls back to "Label" when nothing is stored, the same value Page_Load seeds.
                string sortExpression = "Label";
                if (ViewState[VIEW_SORTEXPRESSION_SECTOR] != null)
                {
                    sortExpression = ViewState[VIEW_SORTEXPRESSION_SECTOR].ToString();
                }
                return sortExpression;
            }
            set
            {
                // Example: with "Label" stored and Ascending, setting "Label" again flips to
                // Descending. Setting "IMS" instead stores it and leaves the direction unchanged,
                // so a newly clicked column sorts in whichever direction was last in effect.
                string savedSortExpression = null;

                // See if the previous sort expression was saved on the ViewState object.
                if (ViewState[VIEW_SORTEXPRESSION_SECTOR] != null)
                {
                    savedSortExpression = ViewState[VIEW_SORTEXPRESSION_SECTOR].ToString();
                }

                // Save the new sort expression.
                ViewState[VIEW_SORTEXPRESSION_SECTOR] = value;

                // If the sort expressions are the same, toggle sort direction.
                if (value == savedSortExpression)
                {
                    GridViewSortDirection = (GridViewSortDirection == SortDirection.Ascending) ? SortDirection.Descending : SortDirection.Ascending;
                }
            }
        }
        protected virtual SortDirection GridViewSortDirection
        {
            // You could also perhaps use a property value stored in Session.
            get
            {
                // A missing key reads as Ascending; otherwise the value is unboxed as the
                // SortDirection the setter stored.
                return (ViewState[VIEW_SORTDIRECTION_SECTOR] == null) ? SortDirection.Ascending : (SortDirection)ViewState[VIEW_SORTDIRECTION_SECTOR];
            }
            set
            {
                ViewState[VIEW_SORTDIRECTION_SECTOR] = value;
            }
        }
        #endregion
        #region ViewStateMedicalStructure
        //MEDICALSTRUCT
        protected virtual string GridViewSortExpression3
        {
            // You could also perhaps use a property value stored in Session.
            get
            {
                // Same rules as the sector properties, with "CorporateName" as the default and the
                // MSTRUCT keys.
                string sortExpression3 = "CorporateName";
                if (ViewState[VIEW_SORTEXPRESSION_MSTRUCT] != null)
                {
                    sortExpression3 = ViewState[VIEW_SORTEXPRESSION_MSTRUCT].ToString();
                }
                return sortExpression3;
            }
            set
            {
                string savedSortExpression3 = null;

                // See if the previous sort expression was saved on the ViewState object.
                if (ViewState[VIEW_SORTEXPRESSION_MSTRUCT] != null)
                {
                    savedSortExpression3 = ViewState[VIEW_SORTEXPRESSION_MSTRUCT].ToString();
                }

                // Save the new sort expression.
                ViewState[VIEW_SORTEXPRESSION_MSTRUCT] = value;

                // If the sort expressions are the same, toggle sort direction.
                if (value == savedSortExpression3)
                {
                    // Example: a second click on the Phone header while it sorts ascending turns
                    // it to Descending.
                    GridViewSortDirection3 = (GridViewSortDirection3 == SortDirection.Ascending) ? SortDirection.Descending : SortDirection.Ascending;
                }
            }
        }
        protected virtual SortDirection GridViewSortDirection3
        {
            // You could also perhaps use a property value stored in Session.
            get
            {
                return (ViewState[VIEW_SORTDIRECTION_MSTRUCT] == null) ? SortDirection.Ascending : (SortDirection)ViewState[VIEW_SORTDIRECTION_MSTRUCT];
            }
            set
            {
                ViewState[VIEW_SORTDIRECTION_MSTRUCT] = value;
            }
        }
        #endregion
        #region EventHandlings
        //SECTOR
        protected void GridViewSector_Sorting(object sender, GridViewSortEventArgs e)
        {
            // Must run before the Sort string is built: this setter may flip the direction that
            // the Sort line reads. Example: from "Label", a first click on IMS gives "IMS ASC" and
            // a second gives "IMS DESC".
            GridViewSortExpression = e.SortExpression;
            // Re-selecting gives an unfiltered view, so the filter saved by
            // ImgBtnSectorFilter1_Click has to be applied again; an empty RowFilter shows every
            // row.
            DataView dataView = (DataView)SectorDataSource.Select(DataSourceSelectArguments.Empty);
            dataView.RowFilter = (ViewState[VIEW_DATA_SOURCE] == null) ? "" : ViewState[VIEW_DATA_SOURCE].ToString();
            dataView.Sort = GridViewSortExpression + ' ' + (GridViewSortDirection == SortDirection.Ascending ? "ASC" : "DESC");
            GDVSectors.DataSource = dataView;
            GDVSectors.DataBind();
        }

        protected void GridViewSector_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Only records the new index; the selection is neither cancelled nor followed by a
            // rebind here.
            IndexRowSelected = e.NewSelectedIndex;
        }

        protected void GridViewSector_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Make sure we aren't in header/footer rows
            if (e.Row.RowType == DataControlRowType.DataRow)
            {
                //Find Image control                    
                Anthem.ImageButton imgDelete = (Anthem.ImageButton)e.Row.FindControl("IbtnDeleteSector");
                // Header, footer and pager rows are skipped by the RowType check; each data row is
                // expected to hold both controls, since the results of FindControl are cast and
                // used directly.
                Anthem.Label lblSector = (Anthem.Label)e.Row.FindControl("LblSectorPR");
                lblSector.Visible = false;
                //Add Attribute to your Image control - You can do this step in ItemDataBound event of DataGrid as well
                imgDelete.ID = "IbtnDeleteSector" + e.Row.RowIndex;
                // The onclick returns the answer to a French confirm prompt, so choosing cancel
                // makes it return false and stops the button's postback.
                imgDelete.Attributes.Add("OnClick", "javascript:return confirm('Êtes-vous sûr de vouloir supprimer cette fiche structure?')");
            }
        }

        #endregion
        #region EventHandlingsMedicalStruct
        protected void GVMedicalStruct_Sorting(object sender, GridViewSortEventArgs e)
        {
            // Set first for the same reason as in the sector sorting handler: the direction it may
            // flip is read when the Sort string is built.
            GridViewSortExpression3 = e.SortExpression;
            // Re-selects from the source on each sort, then re-applies the RowFilter kept by the
            // last filter click.
            DataView dataView3 = (DataView)SectorMedicalPartnerDataSource.Select(DataSourceSelectArguments.Empty);
            dataView3.RowFilter = (ViewState[VIEW_DATA_SOURCE_MSTRUCT] == null) ? "" : ViewState[VIEW_DATA_SOURCE_MSTRUCT].ToString();
            dataView3.Sort = GridViewSortExpression3 + ' ' + (GridViewSortDirection3 == SortDirection.Ascending ? "ASC" : "DESC");
            GVMedicalStruct.DataSource = dataView3;
            GVMedicalStruct.DataBind();
        }

        protected void GVMedicalStruct_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Only stores the new index for the medical structure grid.
            IndexRowSelected3 = e.NewSelectedIndex;
        }

        protected void GVMedicalStruct_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Make sure we aren't in header/footer rows
            if (e.Row.RowType == DataControlRowType.DataRow)
            {
                //Find Image control                    
                Anthem.ImageButton imgDelete = (Anthem.ImageButton)e.Row.FindControl("IbtnDeleteSectorMedicalPartner");
                // Same steps as the sector row handler, with the medical partner control IDs.
                Anthem.Label lblSector = (Anthem.Label)e.Row.FindControl("LblSectorMedicalPartnerPR");
                lblSector.Visible = false;
                //Add Attribute to your Image control - You can do this step in ItemDataBound event of DataGrid as well
                imgDelete.ID = "IbtnDeleteSectorMedicalPartner" + e.Row.RowIndex;
                imgDelete.Attributes.Add("OnClick", "javascript:return confirm('Êtes-vous sûr de vouloir supprimer cette fiche structure?')");
            }
        }
        #endregion
        #region FiltersHandlings
        /// <summary>
        /// Doubles single quotes so a value can sit inside a quoted RowFilter literal, e.g.
        /// l'hôpital becomes l''hôpital; null is returned unchanged. Only the texts written
        /// directly into the filter go through it; texts passed to Filter.anIndexOf do not.
        /// </summary>
        private static string EscapeFilterValue(string value)
        {
            return value == null ? value : value.Replace("'", "''");
        }

        //SECTOR
        protected void ImgBtnSectorFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // A fresh view is selected on every click, so the new filter replaces the previous one
            // rather than narrowing it.
            DataView dataView = (DataView)SectorDataSource.Select(DataSourceSelectArguments.Empty);

            // Each box's text is kept under its own key, or the key is set to null when the box is
            // empty; the handlers in this class read back only VIEW_DATA_SOURCE.
            if (!(this.TxtFilterSectorLabel.Text == ""))
            {
                ViewState[VIEW_FILTER_SECTORLABEL] = this.TxtFilterSectorLabel.Text;
            }
            else
            {
                ViewState[VIEW_FILTER_SECTORLABEL] = null;
            }

            if (!(this.TxtFilterSectorIMS.Text == ""))
            {
                ViewState[VIEW_FILTER_SECTORIMS] = this.TxtFilterSectorIMS.Text;
            }
            else
            {
                ViewState[VIEW_FILTER_SECTORIMS] = null;
            }

            if (!(this.TxtFilterSectorETMS.Text == ""))
            {
                ViewState[VIEW_FILTER_SECTORETMS] = this.TxtFilterSectorETMS.Text;
            }
            else
            {
                ViewState[VIEW_FILTER_SECTORETMS] = null;
            }

            // Most matching branches below overwrite RowFilter instead of combining with it, so
            // when several boxes are filled the last matching condition decides which filter is
            // used; ETMS alone is added to an IMS-only filter.
            string framework = "";
            if (this.TxtFilterSectorLabel.Text != "")
            {
                framework = AnthemExtensions.Filter.anIndexOf("Label", "*" + this.TxtFilterSectorLabel.Text + "*");
                dataView.RowFilter = framework;
            }
            // Contrast: with Label and IMS both filled, IMS must equal the text exactly; with IMS
            // alone it is matched through anIndexOf on the IMS column.
            if (this.TxtFilterSectorIMS.Text != "" && this.TxtFilterSectorLabel.Text != "")
            {
                framework = AnthemExtensions.Filter.anIndexOf("Label", "*" + this.TxtFilterSectorLabel.Text + "*") + "and IMS='" + EscapeFilterValue(this.TxtFilterSectorIMS.Text) + "'";
                dataView.RowFilter = framework;
            }
            else
            {
                if (this.TxtFilterSectorIMS.Text != "")
                {
                    framework = AnthemExtensions.Filter.anIndexOf("IMS", "*" + this.TxtFilterSectorIMS.Text + "*");
                    dataView.RowFilter = framework;
                }
            }
            // Label and ETMS both filled replace any Label-and-IMS filter set just above, and ETMS
            // must then equal the text exactly.
            if (this.TxtFilterSectorETMS.Text != "" && this.TxtFilterSectorLabel.Text != "")
            {
                framework = AnthemExtensions.Filter.anIndexOf("Label", "*" + this.TxtFilterSectorLabel.Text + "*") + "and ETMS='" + EscapeFilterValue(this.TxtFilterSectorETMS.Text) + "'";
                dataView.RowFilter = framework;
            }
            else
            {
                if (this.TxtFilterSectorETMS.Text != "")
                {
                    // Reached only when Label is empty, so framework holds either nothing or the
                    // IMS condition; IMS plus ETMS give "IMS condition and ETMS condition".
                    framework = (framework != "" ? framework + " and " : "") + AnthemExtensions.Filter.anIndexOf("ETMS", "*" + this.TxtFilterSectorETMS.Text + "*");
                    dataView.RowFilter = framework;
                }
            }

            // With all three boxes filled this replaces everything built above: Label through
            // anIndexOf, and IMS and ETMS as like '*text*' matches.
            if (this.TxtFilterSectorLabel.Text != "" && this.TxtFilterSectorIMS.Text != "" && this.TxtFilterSectorETMS.Text != "")
            {
                framework = AnthemExtensions.Filter.anIndexOf("Label", "*" + this.TxtFilterSectorLabel.Text + "*") + "and IMS like '*" + EscapeFilterValue(this.TxtFilterSectorIMS.Text) + "*'" + "and ETMS like '*" + EscapeFilterValue(this.TxtFilterSectorETMS.Text) + "*'";
                dataView.RowFilter = framework;
            }

            // The final RowFilter, empty when every box is empty, is saved for
            // GridViewSector_Sorting. Sort is not set here, so the rows follow the data source's
            // order until the next header click.
            ViewState[VIEW_DATA_SOURCE] = dataView.RowFilter;
            GDVSectors.DataSource = dataView;
            GDVSectors.DataBind();
        }
        #endregion
        #region FiltersHandlingsMedicalStruct
        //MEDICALSTRUCT
        protected void ImgBtnMedicalStructFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Like the sector filter, this starts from a fresh view; the conditions below are
            // combined into one RowFilter.
            DataView dataView3 = (DataView)SectorMedicalPartnerDataSource.Select(DataSourceSelectArguments.Empty);

            // As in the sector handler, each box's text is kept in ViewState, or its key is set to
            // null when the box is empty.
            if (!(this.TxtMedicalStructFilterCorporateName.Text == ""))
            {
                ViewState[VIEW_FILTER_MSTRUCT_CORPORATENAME] = this.TxtMedicalStructFilterCorporateName.Text;
            }
            else
            {
                ViewState[VIEW_FILTER_MSTRUCT_CORPORATENAME] = null;
            }

            if (!(this.TxtMedicalStructFilterStructType.Text == ""))
            {
                ViewState[VIEW_FILTER_MSTRUCT_STRUCTTYPE] = this.TxtMedicalStructFilterStructType.Text;
            }
            else
            {
                ViewState[VIEW_FILTER_MSTRUCT_STRUCTTYPE] = null;
            }

            if (!(this.TxtMedicalStructFilterPhone.Text == ""))
            {
                ViewState[VIEW_FILTER_MSTRUCT_PHONE] = this.TxtMedicalStructFilterPhone.Text;
            }
            else
            {
                ViewState[VIEW_FILTER_MSTRUCT_PHONE] = null;
            }

            if (!(this.TxtMedicalStructFilterAddressComplete.Text == ""))
            {
                ViewState[VIEW_FILTER_MSTRUCT_ADDRESS] = this.TxtMedicalStructFilterAddressComplete.Text;
            }
            else
            {
                ViewState[VIEW_FILTER_MSTRUCT_ADDRESS] = null;
            }

            if (!(this.TxtMedicalStructFilterSector.Text == ""))
            {
                ViewState[VIEW_FILTER_MSTRUCT_SECTOR] = this.TxtMedicalStructFilterSector.Text;
            }
            else
            {
                ViewState[VIEW_FILTER_MSTRUCT_SECTOR] = null;
            }

            string framework3 = "";
            // Example: a name and a phone give the name condition followed by "and Phone='…'",
            // where the phone must match exactly; a phone alone is matched through anIndexOf.
            if (this.TxtMedicalStructFilterCorporateName.Text != "")
            {
                framework3 = AnthemExtensions.Filter.anIndexOf("CorporateName", "*" + this.TxtMedicalStructFilterCorporateName.Text + "*");
                dataView3.RowFilter = framework3;
            }
            if (this.TxtMedicalStructFilterStructType.Text != "" && this.TxtMedicalStructFilterCorporateName.Text != "")
            {
                // With a name filled, the type becomes a like '*text*' match appended after the
                // name condition.
                framework3 = framework3 + "and StructTypeLabel like '*" + EscapeFilterValue(this.TxtMedicalStructFilterStructType.Text) + "*'";
                dataView3.RowFilter = framework3;
            }
            else
            {
                if (this.TxtMedicalStructFilterStructType.Text != "")
                {
                    framework3 = (framework3 != "" ? framework3 + " and " : "") + AnthemExtensions.Filter.anIndexOf("StructTypeLabel", "*" + this.TxtMedicalStructFilterStructType.Text + "*");
                    dataView3.RowFilter = framework3;
                }
            }
            if (this.TxtMedicalStructFilterPhone.Text != "" && this.TxtMedicalStructFilterCorporateName.Text != "")
            {
                // With a name filled, the phone must equal the text exactly instead of being a
                // contains match.
                framework3 = framework3 + "and Phone='" + EscapeFilterValue(this.TxtMedicalStructFilterPhone.Text) + "'";
                dataView3.RowFilter = framework3;
            }
            else
            {
                if (this.TxtMedicalStructFilterPhone.Text != "")
                {
                    framework3 = (framework3 != "" ? framework3 + " and " : "") + AnthemExtensions.Filter.anIndexOf("Phone", "*" + this.TxtMedicalStructFilterPhone.Text + "*");
                    dataView3.RowFilter = framework3;
                }
            }
            if (this.TxtMedicalStructFilterAddressComplete.Text != "" && this.TxtMedicalStructFilterCorporateName.Text != "")
            {
                // With a name filled, the address becomes a like '*text*' match appended after the
                // conditions already built.
                framework3 = framework3 + "and AddressComplete like '*" + EscapeFilterValue(this.TxtMedicalStructFilterAddressComplete.Text) + "*'";
                dataView3.RowFilter = framework3;
            }
            else
            {
                if (this.TxtMedicalStructFilterAddressComplete.Text != "")
                {
                    framework3 = (framework3 != "" ? framework3 + " and " : "") + AnthemExtensions.Filter.anIndexOf("AddressComplete", "*" + this.TxtMedicalStructFilterAddressComplete.Text + "*");
                    dataView3.RowFilter = framework3;
                }
            }
            // A filled sector box is added to any name, type, phone or address condition set
            // above.
            if (this.TxtMedicalStructFilterSector.Text != "" && this.TxtMedicalStructFilterCorporateName.Text != "")
            {
                framework3 = framework3 + "and GeographicalSectorLabel like '*" + EscapeFilterValue(this.TxtMedicalStructFilterSector.Text) + "*'";
                dataView3.RowFilter = framework3;
            }
            else
            {
                if (this.TxtMedicalStructFilterSector.Text != "")
                {
                    framework3 = (framework3 != "" ? framework3 + " and " : "") + AnthemExtensions.Filter.anIndexOf("GeographicalSectorLabel", "*" + this.TxtMedicalStructFilterSector.Text + "*");
                    dataView3.RowFilter = framework3;
                }
            }

            // The applied filter is kept so a later sort click can re-apply it.
            ViewState[VIEW_DATA_SOURCE_MSTRUCT] = dataView3.RowFilter;
            // Sort is not set, so the rebound grid ignores GridViewSortExpression3 until the next
            // header click.
            GVMedicalStruct.DataSource = dataView3;
            GVMedicalStruct.DataBind();
        }
        #endregion
    }
}
