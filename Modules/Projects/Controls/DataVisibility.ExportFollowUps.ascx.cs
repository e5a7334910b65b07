/*
 * Builds the export filters and export rows for the data-visibility control and runs its follow-up
 * grid. LstFilter and ListEdition walk the same panels in the same order: for each visible panel
 * the first pairs grid column headers with the typed filter text, and the second turns the list
 * held in session for that panel into EditionData rows. The follow-up grid keeps all its state in
 * session: the DataTable under "VisibilityFollowUpsList", the selected row, the page index and the
 * sort direction. Filtering reloads that table through BLL.ProjectManager, applies a RowFilter and
 * stores the result, and sorting reorders the stored table. Both then rebind through
 * FillGridViewFollowUps, which restores the selection and the paging.
 */
namespace Modules.Projects.Controls {
    public partial class Modules_Projects_Controls_DataVisibility {

        #region List filter en Edition

        /// <summary>
        /// Returns one EditionFilter per filtered column of every visible panel, each holding the
        /// grid column header and the text currently typed in that column's filter box. Panels are
        /// tested one by one and are not exclusive, so with two panels visible their filters are
        /// appended in panel order. The order of panels and of entries within a panel matches the
        /// order in which ListEdition fills DataField1, DataField2 and so on for the same panel.
        /// </summary>
        private System.Collections.Generic.List<Objects.Editions.EditionFilter> LstFilter()
        {
            // Gestion des filtres d'edition
            Objects.Projects.Project o = new Objects.Projects.Project();
            o = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

            System.Collections.Generic.List<Objects.Editions.EditionFilter> listFilter = new System.Collections.Generic.List<Objects.Editions.EditionFilter>();

            // Quotas skip grid column 3, so the four filters come from columns 0, 1, 2 and 4 and
            // line up with DataField1 to DataField4.
            if (PnlVisibilityQuotasPatients.Visible == true)
            {
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVQuotasPatients.Columns[0].HeaderText, this.TxtFilterQuotasDoctorName.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVQuotasPatients.Columns[1].HeaderText, this.TxtFilterQuotasFormLabel.Text));
                // The third argument gives the filter a data type. Float and Date are used here,
                // and entries without it use the constructor's default.
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVQuotasPatients.Columns[2].HeaderText, this.TxtFilterQuotasOfferedQuantityLabel.Text, Objects.Editions.ExportDataType.Float));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVQuotasPatients.Columns[4].HeaderText, this.TxtFilterQuotasFollowUpDateLabel.Text, Objects.Editions.ExportDataType.Date));
            }

            if (PnlVisibilityIntervenings.Visible == true)
            {
                // Column 0 and column 6 of the intervening grid get no filter entry, so the six
                // entries from columns 1–5 and 7 match the six data fields filled for each
                // intervening.
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVIntervening.Columns[1].HeaderText, this.TxtFilterName.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVIntervening.Columns[2].HeaderText, this.TxtFilterFirstName.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVIntervening.Columns[3].HeaderText, this.TxtFilterSpeciality.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVIntervening.Columns[4].HeaderText, this.TxtFilterPhone.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVIntervening.Columns[5].HeaderText, this.TxtFilterType.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVIntervening.Columns[7].HeaderText, this.TxtFilterAddress.Text));
            }

            if (PnlVisibilityWorkPlaces.Visible == true)
            {
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVMedicalStruct.Columns[0].HeaderText, TxtMedicalStructFilterCorporateName.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVMedicalStruct.Columns[1].HeaderText, TxtMedicalStructFilterStructType.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVMedicalStruct.Columns[2].HeaderText, TxtMedicalStructFilterPhone.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVMedicalStruct.Columns[3].HeaderText, TxtMedicalStructFilterSector.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVMedicalStruct.Columns[4].HeaderText, TxtMedicalStructFilterAddressComplete.Text));
            }

            if (PnlVisibilitySectors.Visible == true)
            {
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVGeographicalSectors.Columns[0].HeaderText, this.TxtFilterSectorLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVGeographicalSectors.Columns[1].HeaderText, this.TxtFilterSectorIMS.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVGeographicalSectors.Columns[2].HeaderText, this.TxtFilterSectorETMS.Text));
            }

            if (PnlVisibilityPatients.Visible == true)
            {
                // Eleven patient filters are added. The first nine match DataField1 to DataField9,
                // and the last two (columns 17 and 18) match DataField11 and DataField12, because
                // ListEdition keeps DataField10 for the theme.
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[0].HeaderText, TxtPatientFilterPatientCode.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[3].HeaderText, this.TxtPatientFilterBeginTreatementDateLabel.Text, Objects.Editions.ExportDataType.Date));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[4].HeaderText, this.TxtPatientFilterInscriptionDateLabel.Text, Objects.Editions.ExportDataType.Date));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[6].HeaderText, this.TxtPatientFilterBirthDate.Text, Objects.Editions.ExportDataType.Date));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[7].HeaderText, this.TxtPatientFilterSexLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[8].HeaderText, this.TxtPatientFilterFamilySituationLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[11].HeaderText, this.TxtPatientFilterBreakFlag.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[12].HeaderText, this.TxtPatientFilterBreakDate.Text, Objects.Editions.ExportDataType.Date));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[13].HeaderText, this.TxtPatientFilterBreakSubject.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[17].HeaderText, this.TxtFilterEndOfProgrammFlagLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPatient.Columns[18].HeaderText, this.TxtFilterDateEndOfProgramm.Text, Objects.Editions.ExportDataType.Date));
            }

            if (PnlVisibilityForms.Visible == true)
            {
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVForms.Columns[0].HeaderText, this.TxtFormFilterFormCode.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVForms.Columns[1].HeaderText, this.TxtFormFilterFormLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVForms.Columns[2].HeaderText, this.TxtFormFilterReducedLabel.Text));
            }

            if (PnlVisibilityFollowUps.Visible == true)
            {
                // Columns 4, 5 and 10 of the follow-up grid get no entry. Column 4 is the
                // patient-information column that ShowConfidentialInformationFollowUps shows when
                // the user's access code is "1", so its filter text is never part of the export
                // filters.
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[0].HeaderText, this.TxtFollowUpFilterDate.Text, Objects.Editions.ExportDataType.Date));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[1].HeaderText, this.TxtFollowUpFilterLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[2].HeaderText, this.TxtFollowUpFilterDestinationInformation.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[3].HeaderText, this.TxtFollowUpFilterPatientCode.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[6].HeaderText, this.TxtFollowUpFilterStatus.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[7].HeaderText, this.TxttFollowUpFilterModifiedDate.Text, Objects.Editions.ExportDataType.Date));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[8].HeaderText, this.TxtFollowUpFilterSourceInformation.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[9].HeaderText, this.TxtFollowUpFilterInitialSourceInformation.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVFollows.Columns[11].HeaderText, this.TxtFollowUpFilterEchantillon.Text));
            }

            if (PnlVisibilityEvents.Visible == true)
            {
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVEvents.Columns[0].HeaderText, this.TxtEventFilterEventDate.Text, Objects.Editions.ExportDataType.Date));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVEvents.Columns[1].HeaderText, this.TxtEventFilterEventLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVEvents.Columns[2].HeaderText, this.TxtEventFilterCallingActorLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVEvents.Columns[3].HeaderText, this.TxtEventFilterConcerningActorLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVEvents.Columns[4].HeaderText, this.TxtEventFilterCategoryLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVEvents.Columns[5].HeaderText, this.TxtEventFilterEventModeLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVEvents.Columns[6].HeaderText, this.TxtEventFilterComment.Text));
            }

            if (PnlPriseEnCharge.Visible == true)
            {
                // Column 0 has no filter text box, so its entry always carries an empty value.
                // This keeps the eight headers in step with DataField1 to DataField8 of the care
                // rows.
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPriseEnCharge.Columns[0].HeaderText, ""));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPriseEnCharge.Columns[1].HeaderText, this.TxtFilterPriseEnChargeDoctorName.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPriseEnCharge.Columns[2].HeaderText, this.TxtFilterPriseEnChargeStructName.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPriseEnCharge.Columns[3].HeaderText, this.TxtFilterPriseEnChargeGeographicalSectorLabel.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPriseEnCharge.Columns[4].HeaderText, this.TxtFilterPriseEnChargeEducatorName.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPriseEnCharge.Columns[5].HeaderText, this.TxtFilterPriseEnChargeCoordinatorName.Text));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPriseEnCharge.Columns[6].HeaderText, this.TxtPriseEnChargeFilterBeginDate.Text, Objects.Editions.ExportDataType.Date));
                listFilter.Add(new Objects.Editions.EditionFilter(this.GVPriseEnCharge.Columns[7].HeaderText, this.TxtPriseEnChargeFilterEndDate.Text, Objects.Editions.ExportDataType.Date));
            }
            // When no panel is visible the list is returned empty rather than null.
            return listFilter;
        }

        #endregion

        #region List DATA

        /// <summary>
        /// Builds the export rows by reading, for each visible panel, the list that the grid code
        /// stored in session under that panel's key. Every row gets Profile.Theme in DataField10.
        /// Rows from several visible panels are appended into one list in the same panel order as
        /// LstFilter.
        /// </summary>
        public System.Collections.Generic.List<Objects.Editions.EditionData> ListEdition()
        {
            System.Collections.Generic.List<Objects.Editions.EditionData> list = new System.Collections.Generic.List<Objects.Editions.EditionData>();

            if (PnlVisibilityQuotasPatients.Visible == true)
            {
                // The session entry must already hold a list of this exact type. An absent entry
                // makes the foreach throw, and a different type makes the cast throw.
                System.Collections.Generic.List<Objects.Projects.QuotasPatient> aList = (System.Collections.Generic.List<Objects.Projects.QuotasPatient>)Session["QuotasPatientList"];

                foreach (Objects.Projects.QuotasPatient o in aList)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    o1.DataField1 = o.DoctorName;
                    o1.DataField2 = o.FormLabel;
                    o1.DataField3 = o.OfferedQuantityLabel;
                    o1.DataField4 = o.QuotasDateLabel;
                    // DataField10 always holds the theme, whatever the panel, so data columns past
                    // the ninth continue at DataField11.
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            if (PnlVisibilityIntervenings.Visible == true)
            {
                System.Collections.Generic.List<Objects.Commun.Intervening> aList = (System.Collections.Generic.List<Objects.Commun.Intervening>)Session["VisibilityInterveningList"];

                foreach (Objects.Commun.Intervening o in aList)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    o1.DataField1 = o.Name;
                    o1.DataField2 = o.FirstName;
                    o1.DataField3 = o.SpecialityLabel;
                    o1.DataField4 = o.Phone;
                    o1.DataField5 = o.InterveningTypeLabel;
                    o1.DataField6 = o.Address;
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            if (PnlVisibilityWorkPlaces.Visible == true)
            {
                System.Collections.Generic.List<Objects.Projects.MedicalStruct> aList = (System.Collections.Generic.List<Objects.Projects.MedicalStruct>)Session["VisibilityMedicalStructList"];

                foreach (Objects.Projects.MedicalStruct o in aList)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    o1.DataField1 = o.CorporateName;
                    o1.DataField2 = o.StructTypeLabel;
                    o1.DataField3 = o.Phone;
                    o1.DataField4 = o.GeographicalSectorLabel;
                    o1.DataField5 = o.AddressComplete;
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            if (PnlVisibilitySectors.Visible == true)
            {
                System.Collections.Generic.List<Objects.Projects.GeographicalSector> aList = (System.Collections.Generic.List<Objects.Projects.GeographicalSector>)Session["GeographicalSectorList"];

                foreach (Objects.Projects.GeographicalSector o in aList)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    o1.DataField1 = o.Label;
                    o1.DataField2 = o.IMS;
                    o1.DataField3 = o.ETMS;
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            if (PnlVisibilityPatients.Visible == true)
            {
                System.Collections.Generic.List<Objects.Projects.Patient> aList = (System.Collections.Generic.List<Objects.Projects.Patient>)Session["VisibilityPatientList"];

                foreach (Objects.Projects.Patient o in aList)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    o1.DataField1 = o.PatientCode;
                    o1.DataField2 = o.BeginTreatementDateLabel;
                    o1.DataField3 = o.InscriptionDateLabel;
                    o1.DataField4 = o.BirthDateLabel;
                    o1.DataField5 = o.SexLabel;
                    o1.DataField6 = o.FamilySituationLabel;
                    o1.DataField7 = o.BreakFlagLabel;
                    o1.DataField8 = o.BreakDateLabel;
                    o1.DataField9 = o.BreakSubject;
                    // The two end-of-programme values go to DataField11 and DataField12 because
                    // DataField10 is already taken by the theme.
                    o1.DataField11 = o.EndOfProgrammFlagLabel;
                    o1.DataField12 = o.DateEndOfProgrammLabel;
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            if (PnlVisibilityForms.Visible == true)
            {
                System.Collections.Generic.List<Objects.Projects.FormHeader> aList = (System.Collections.Generic.List<Objects.Projects.FormHeader>)Session["VisibilityFormHeaderList"];

                foreach (Objects.Projects.FormHeader o in aList)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    o1.DataField1 = o.FormCode;
                    o1.DataField2 = o.FormLabel;
                    o1.DataField3 = o.ReducedLabel;
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            if (PnlVisibilityFollowUps.Visible == true)
            {
                // Follow-ups are held as a DataTable rather than a typed list, so the table's
                // current order and filter (after Sorting or FilterGridViewFollowUps replaced it)
                // is what gets exported.
                System.Data.DataTable dtb = (System.Data.DataTable)this.Session["VisibilityFollowUpsList"];

                foreach (System.Data.DataRow rw in dtb.Rows)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    // ToString on each cell turns a DBNull value into an empty string, so missing
                    // values export as blanks.
                    o1.DataField1 = rw["FollowupDateLabel"].ToString();
                    o1.DataField2 = rw["FollowupLabel"].ToString();
                    o1.DataField3 = rw["DestinationInformation"].ToString();
                    o1.DataField4 = rw["PatientCode"].ToString();
                    // The display label of the status is exported here, not "FollowupStatusCode",
                    // which RowDataBound tests.
                    o1.DataField5 = rw["FollowupStatus"].ToString();
                    // For status code "00", RowDataBound may already have cleared this column in
                    // the session table, so such rows export an empty last-update value.
                    o1.DataField6 = rw["LastUpdateLabel"].ToString();
                    o1.DataField7 = rw["SourceInformation"].ToString();
                    o1.DataField8 = rw["InitialSourceInformation"].ToString();
                    o1.DataField9 = rw["EchantillonFlagLabel"].ToString();
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            if (PnlVisibilityEvents.Visible == true)
            {
                System.Collections.Generic.List<Objects.Projects.Event> aList = (System.Collections.Generic.List<Objects.Projects.Event>)Session["VisibilityEventList"];

                foreach (Objects.Projects.Event o in aList)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    o1.DataField1 = o.EventDateLabel;
                    o1.DataField2 = o.EventLabel;
                    o1.DataField3 = o.CallingName;
                    o1.DataField4 = o.ConcerningName;
                    o1.DataField5 = o.CategoryLabel;
                    o1.DataField6 = o.EventModeLabel;
                    o1.DataField7 = o.Comment;
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            if (PnlPriseEnCharge.Visible == true)
            {
                System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie> aList = (System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie>)Session["PatientResponsibilitieList"];

                foreach (Objects.Projects.PatientResponsibilitie o in aList)
                {
                    Objects.Editions.EditionData o1 = new Objects.Editions.EditionData();

                    // ActivityFlag is converted with ToString, so the export holds its default
                    // text form rather than a label.
                    o1.DataField1 = o.ActivityFlag.ToString();
                    o1.DataField2 = o.DoctorName;
                    o1.DataField3 = o.StructName;
                    o1.DataField4 = o.GeographicalSectorLabel;
                    o1.DataField5 = o.EducatorName;
                    o1.DataField6 = o.CoordinatorName;
                    o1.DataField7 = o.BeginDateLabel;
                    o1.DataField8 = o.EndDateLabel;
                    o1.DataField10 = Profile.Theme;

                    list.Add(o1);
                }
            }

            // The list holds the rows of all visible panels one after another, with nothing
            // marking where one panel ends.
            return list;
        }

        #endregion

        #region Follow Up

        #region GridView Events

        /// <summary>
        /// Runs once for each row the grid creates during DataBind. It applies the shared row
        /// attributes and blanks the last-update date of follow-ups whose status code is "00".
        /// </summary>
        protected void GVFollows_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e)
        {
            // Called before the row-type check, so header, footer and pager rows get the shared
            // attributes too.
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);

            // Only data rows have a data item and a label, so all other rows are skipped. Without
            // this check the cast of DataItem and the FindControl lookup would fail.
            if (e.Row.RowType == System.Web.UI.WebControls.DataControlRowType.DataRow)
            {
                Anthem.Label lblDate = (Anthem.Label)e.Row.FindControl("LblUpdateLabel");

                // DataSource is the session DataTable, so each DataRowView wraps a row of that
                // same table and not a copy.
                System.Data.DataRowView dr = (System.Data.DataRowView)e.Row.DataItem;

                if (dr["FollowupStatusCode"].ToString() == "00")
                {
                    // Clearing the cell in dr.Row changes the table held in session, so the blank
                    // is kept by later sorts, filters and ListEdition. The label is cleared too
                    // because it may already have been bound to the old value.
                    dr.Row["LastUpdateLabel"] = "";
                    lblDate.Text = "";
                }

                // The label is flagged for the Anthem callback response so that the blanked text
                // reaches the browser without a full postback.
                lblDate.UpdateAfterCallBack = true;
            }
        }

        /// <summary>
        /// The grid is rebound first, and FillGridViewFollowUps restores the previously stored
        /// index. The new selection is then applied on top of it, so the stored index ends up as
        /// e.NewSelectedIndex.
        /// </summary>
        protected void GVFollows_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e)
        {
            FillGridViewFollowUps();
            InitializeSessionFollowUps(e.NewSelectedIndex);
        }

        /// <summary>
        /// Toggles the sort direction stored in session, sorts the follow-up table by the clicked
        /// column and stores the sorted copy back in session.
        /// </summary>
        protected void GVFollows_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e)
        {
            // The first sort starts from "asc" and is toggled straight to "desc", so the first
            // click on a header sorts descending. For example, clicking "PatientCode" gives the
            // sort string "PatientCode desc".
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = "asc";

            // The direction lives in one session value and is not tied to the column, so clicking
            // a different column still flips the direction left by the last sort.
            if (Session["RefSortDirection"].ToString().Equals("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";

            Session["SortExpression"] = e.SortExpression;

            System.Data.DataView tmpDtv = ((System.Data.DataTable)this.Session["VisibilityFollowUpsList"]).DefaultView;
            // The sort string is the column's SortExpression, a space and "asc" or "desc", which
            // is the format DataView.Sort expects.
            tmpDtv.Sort = e.SortExpression + " " + Session["RefSortDirection"];

            // ToTable copies the rows in sorted order into a new table, so the order persists in
            // session and is seen by later binds and by ListEdition.
            this.Session["VisibilityFollowUpsList"] = tmpDtv.ToTable();

            this.FillGridViewFollowUps();
        }

        #endregion

        #region Gestion Session

        /// <summary>
        /// Selects row value in the grid and stores it as the current index, then restores the
        /// stored page index when it still fits.
        /// </summary>
        private void InitializeSessionFollowUps(int value)
        {
            GVFollows.SelectedIndex = value;
            Session["VisibilityFollowUpsCurrentIndex"] = value;

            // The session page index must already be set, or the unboxing throws. A stored index
            // of 3 with only 2 pages is out of range, so the grid keeps its own page index and
            // that value overwrites the stored one.
            if ((int)Session["VisibilityFollowUpCurrentPageIndex"] < GVFollows.PageCount)
                GVFollows.PageIndex = (int)Session["VisibilityFollowUpCurrentPageIndex"];
            else
                Session["VisibilityFollowUpCurrentPageIndex"] = GVFollows.PageIndex;

            // Marks the grid for the Anthem callback response so that the new selection and page
            // are redrawn.
            GVFollows.UpdateAfterCallBack = true;

            FillLblCurrentItem();
        }

        /// <summary>
        /// Rebuilds the follow-up table in session from BLL.ProjectManager, which discards any
        /// earlier filter or sort stored there. The scope string depends on the processing code and
        /// on the radio button.
        /// </summary>
        private void InitializeSessionListFollowUps()
        {
            // The follow-up query depends on the "Numtraitement" code in the session. For "0302",
            // the radio button chooses the scope: "01" gives "ActionBelvonia" and any other value
            // gives "Project". "0401" gives "Intervening". "0402", "0403", "0404" and "0408" give
            // "Patient". For any other code the session list is left as it was. The value 100 is
            // passed to every call without change.
            if (Session["Numtraitement"].ToString() == "0302")
            {
                // RbtnMode only matters for code "0302". Its value "01" switches to the narrower
                // scope string, and any other value, including none selected, uses "Project".
                if (this.RbtnMode.SelectedValue == "01")
                    Session["VisibilityFollowUpsList"] = BLL.ProjectManager.VisibilityFollowUps("ActionBelvonia", ReferencementFlag, 100, ProjectCode, PatientCode, InterveningKey, InterveningRole, ActionCode, Profile.Culture);
                else
                    Session["VisibilityFollowUpsList"] = BLL.ProjectManager.VisibilityFollowUps("Project", ReferencementFlag, 100, ProjectCode, PatientCode, InterveningKey, InterveningRole, ActionCode, Profile.Culture);
            }
            else if (Session["Numtraitement"].ToString() == "0401")
                Session["VisibilityFollowUpsList"] = BLL.ProjectManager.VisibilityFollowUps("Intervening", ReferencementFlag, 100, ProjectCode, PatientCode, InterveningKey, InterveningRole, ActionCode, Profile.Culture);
            else if (Session["Numtraitement"].ToString() == "0402" || Session["Numtraitement"].ToString() == "0403" || Session["Numtraitement"].ToString() == "0404" || Session["Numtraitement"].ToString() == "0408")
                Session["VisibilityFollowUpsList"] = BLL.ProjectManager.VisibilityFollowUps("Patient", ReferencementFlag, 100, ProjectCode, PatientCode, InterveningKey, InterveningRole, ActionCode, Profile.Culture);
        }

        #endregion

        #region Gestion FillGridView

        /// <summary>
        /// Binds the grid to the session table, reapplies the stored selection and paging, and
        /// writes the page status.
        /// </summary>
        public void FillGridViewFollowUps()
        {
            GVFollows.DataSource = (System.Data.DataTable)Session["VisibilityFollowUpsList"];
            GVFollows.DataBind();

            // "VisibilityFollowUpsCurrentIndex" must be set in session before the first bind, or
            // the unboxing throws.
            InitializeSessionFollowUps((int)Session["VisibilityFollowUpsCurrentIndex"]);

            GVFollows.UpdateAfterCallBack = true;

            // With no rows the raw page index is shown, for example " Page : 0 / 0". Otherwise the
            // index is shown 1-based, so page index 1 of 3 shows " Page : 2 / 3".
            if (GVFollows.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVFollows.PageIndex.ToString() + " / " + GVFollows.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVFollows.PageIndex + 1).ToString() + " / " + GVFollows.PageCount.ToString();

            FillLblCurrentItem();
        }

        private void PositionFilterGridViewFollowUps()
        {
        }

        #endregion

        #region Gestion Visibility

        /// <summary>
        /// Reloads the follow-up table, filters it with the typed values and stores the filtered
        /// copy back in session before rebinding.
        /// </summary>
        private void FilterGridViewFollowUps()
        {
            // Reloading first makes every filter start from the full result set, so filters do not
            // stack on the previous run. If the processing code matches none of the listed codes,
            // no reload happens and the filter runs on the table already in session.
            InitializeSessionListFollowUps();

            System.Data.DataView tmpDtv = ((System.Data.DataTable)this.Session["VisibilityFollowUpsList"]).DefaultView;

            // "1=1" is a true expression that seeds the filter, so each helper can add its own
            // condition to the expression built so far.
            string newStr = "1=1";

            // Each helper receives the expression built so far and returns it, so the conditions
            // accumulate in call order. Date fields use IsEqualsDate and text fields use IsEquals.
            newStr = Objects.Commun.Commun.IsEqualsDate(this.TxtFollowUpFilterDate, "FollowupDateLabel", newStr);
            newStr = Objects.Commun.Commun.IsEqualsDate(this.TxttFollowUpFilterModifiedDate, "LastUpdateLabel", newStr);
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterStatus, "FollowupStatus", newStr);
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterLabel, "FollowupLabel", newStr);
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterDestinationInformation, "DestinationInformation", newStr);
            // The patient-information filter takes part here even though LstFilter does not list
            // it for the export.
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterPatientInformation, "PatientInformation", newStr);
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterPatientCode, "PatientCode", newStr);
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterSourceInformation, "SourceInformation", newStr);
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterInitialSourceInformation, "InitialSourceInformation", newStr);
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterRetardNumber, "RetardNumber", newStr);
            newStr = Objects.Commun.Commun.IsEquals(this.TxtFollowUpFilterEchantillon, "EchantillonFlagLabel", newStr);

            // RowFilter uses DataColumn expression syntax, so every column named above must exist
            // in the table returned by BLL.ProjectManager.
            tmpDtv.RowFilter = newStr;
            // ToTable keeps only the rows that passed the filter, and the reduced table replaces
            // the session entry that ListEdition and the sort also read.
            this.Session["VisibilityFollowUpsList"] = tmpDtv.ToTable();

            this.FillGridViewFollowUps();
        }

        #endregion

        #region Clic

        /// <summary>
        /// After filtering, the selection is reset to the first row, because the previously stored
        /// index may point past the end of the reduced table.
        /// </summary>
        protected void ImgBtnFollowUpFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            FilterGridViewFollowUps();
            InitializeSessionFollowUps(0);
        }

        #endregion

        #region Properties

        /// <summary>
        /// Shows either the patient-information column or the patient-code column of the follow-up
        /// grid, each with its filter box and filter button, depending on the user's access code.
        /// It sizes the grid and the filter panel to match.
        /// </summary>
        private void ShowConfidentialInformationFollowUps()
        {
            Objects.Users.User oU = new Objects.Users.User();
            // The user is looked up by the login name of the current request, and the culture is
            // passed for localized values.
            oU = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            // The width is reset to 2150 pixels on every call before a branch subtracts from it,
            // so repeated calls do not keep shrinking the grid.
            GVFollows.Width = System.Web.UI.WebControls.Unit.Pixel(2150);
            PnllFilterFollowUp.Width = GVFollows.Width;

            // Access code "1" shows column 4 (patient information) and hides column 3 (patient
            // code). Any other code, including an empty one, does the opposite.
            if (oU.AccesCode == "1")
            {
                GVFollows.Columns[4].Visible = true;
                TxtFollowUpFilterPatientInformation.Visible = true;
                ImgBtnFollowUpFilter4.Visible = true;

                GVFollows.Columns[3].Visible = false;
                TxtFollowUpFilterPatientCode.Visible = false;
                ImgBtnFollowUpFilter9.Visible = false;

                // 2150 − 110 gives a grid 2040 pixels wide, and the filter panel is set to the
                // same width so the filter boxes stay aligned with the columns.
                GVFollows.Width = System.Web.UI.WebControls.Unit.Pixel(System.Convert.ToInt32(GVFollows.Width.Value) - 110);
                PnllFilterFollowUp.Width = GVFollows.Width;
            }
            else
            {
                GVFollows.Columns[3].Visible = true;
                TxtFollowUpFilterPatientCode.Visible = true;
                ImgBtnFollowUpFilter9.Visible = true;

                GVFollows.Columns[4].Visible = false;
                TxtFollowUpFilterPatientInformation.Visible = false;
                ImgBtnFollowUpFilter4.Visible = false;

                // 2150 − 300 gives a grid 1850 pixels wide in this branch, and the filter panel
                // again follows the grid width.
                GVFollows.Width = System.Web.UI.WebControls.Unit.Pixel(System.Convert.ToInt32(GVFollows.Width.Value) - 300);
                PnllFilterFollowUp.Width = GVFollows.Width;
            }
        }

        #endregion

        #endregion
    }
}
