/*
 * Shows three session-backed grids for a visibility view: intervenings, medical structures (work
 * places) and patients. Each list is loaded from ProjectManager according to
 * Session["Numtraitement"], then filtered in memory, sorted and rebound. Each grid follows the
 * same path: an InitializeSessionList method fetches the list into the session, a Filter method
 * keeps only the rows that pass every text-box check and replaces the session list with that
 * subset, and a Fill method binds the session list, restores the selected row and page from the
 * session and writes the page label. The session entries for lists, filters, current index and
 * page index must already hold objects of the cast types, because every read casts without a null
 * check. The sort direction and sort expression are session keys shared by all three grids, and so
 * is LblStatus, so the grid filled last sets its text.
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
using Objects.Projects;
using BLL;
using Objects.Users;


namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_DataVisibility : System.Web.UI.UserControl
    {
        #region "Methods"
        /// <summary>
        /// Shows or hides the intervening grid's confidential column (index 6) and its filter
        /// controls, depending on the current user's AccesCode, and sizes the grid and filter panel
        /// to match.
        /// </summary>
        private void ShowConfidentialInformation()
        {
            ////Search User
            User LObjUser = new User();
            // Looks up the user by the logged-in identity name on every call, so the access check
            // follows the current request.
            LObjUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, this.Profile.Culture);

            // Resets both widths to the full size before testing access, so the subtraction below
            // starts from 1640 each time and does not shrink the grid further on repeated fills.
            GVIntervening.Width = Unit.Pixel(1640);
            PnlFilterIntervening.Width = Unit.Pixel(1640);

            // Only an AccesCode of exactly "1" sees the confidential column; any other value,
            // including an empty one, takes the hiding branch.
            if (LObjUser.AccesCode == "1")
            {
                GVIntervening.Columns[6].Visible = true;
                TxtFilterConfidentInfo.Visible = true;
                ImgBtnFilter6.Visible = true;
            }
            else
            {
                GVIntervening.Columns[6].Visible = false;
                TxtFilterConfidentInfo.Visible = false;
                ImgBtnFilter6.Visible = false;
                // Takes off the hidden column's space, e.g. 1640 - 195 = 1445 pixels, and the
                // panel copies that width so the filter row stays aligned with the grid.
                GVIntervening.Width = Unit.Pixel(Convert.ToInt32(GVIntervening.Width.Value) - 195);
                PnlFilterIntervening.Width = GVIntervening.Width;
            }
        }

        /// <summary>
        /// Copies the saved intervening filter from the session back into the filter text boxes, so
        /// a previously applied filter reappears after a reload.
        /// </summary>
        private void PositionFilterGVIntervening()
        {
            // The session filter object must exist; its Flag is true only after
            // FilterGVIntervening has stored a filter.
            if (((Intervening)Session["VisibilityInterveningFilter"]).Flag)
            {
                TxtFilterName.Text = ((Intervening)Session["VisibilityInterveningFilter"]).Name;
                TxtFilterFirstName.Text = ((Intervening)Session["VisibilityInterveningFilter"]).FirstName;
                TxtFilterSpeciality.Text = ((Intervening)Session["VisibilityInterveningFilter"]).SpecialityLabel;
                TxtFilterType.Text = ((Intervening)Session["VisibilityInterveningFilter"]).InterveningTypeLabel;
                TxtFilterAddress.Text = ((Intervening)Session["VisibilityInterveningFilter"]).Address;
                TxtFilterConfidentInfo.Text = ((Intervening)Session["VisibilityInterveningFilter"]).ConfidentialInformation;
            }
            else
            {
                // With no stored filter, every box is emptied rather than left with stale text.
                TxtFilterName.Text = "";
                TxtFilterFirstName.Text = "";
                TxtFilterSpeciality.Text = "";
                TxtFilterType.Text = "";
                TxtFilterAddress.Text = "";
                TxtFilterConfidentInfo.Text = "";
            }
        }

        /// <summary>
        /// Reloads the intervening list and keeps only the rows that pass every text-box test, then
        /// saves the filter text and rebinds the grid.
        /// </summary>
        private void FilterGVIntervening()
        {
            // Refetches the full list first, so a new filter applies to fresh data instead of
            // narrowing the last result; when Numtraitement is not "0302" nothing is refetched and
            // the filter narrows the current session list.
            InitializeSessionList();

            List<Intervening> LObjInterveningFiltreList = new List<Intervening>();

            foreach (Intervening LObjIntervening in (List<Intervening>)Session["VisibilityInterveningList"])
            {
                // Flag is set on the list item itself and starts as true; any failed field test
                // below turns it off.
                LObjIntervening.Flag = true;

                // A row is dropped as soon as Commun.IsEquals returns true for any field, so a row
                // survives only when all seven checks return false.
                if (Commun.IsEquals(TxtFilterName, LObjIntervening.Name))
                {
                    LObjIntervening.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterFirstName, LObjIntervening.FirstName))
                {
                    LObjIntervening.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterSpeciality, LObjIntervening.SpecialityLabel))
                {
                    LObjIntervening.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterType, LObjIntervening.InterveningTypeLabel))
                {
                    LObjIntervening.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterPhone, LObjIntervening.Phone))
                {
                    LObjIntervening.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterAddress, LObjIntervening.Address))
                {
                    LObjIntervening.Flag = false;
                }
                if (Commun.IsEquals(TxtFilterConfidentInfo, LObjIntervening.ConfidentialInformation))
                {
                    LObjIntervening.Flag = false;
                }
                // Only rows whose Flag is still true are added to the result, which keeps their
                // original order.
                if (LObjIntervening.Flag)
                {
                    LObjInterveningFiltreList.Add(LObjIntervening);
                }
            }

            ((Intervening)Session["VisibilityInterveningFilter"]).Flag = true;
            ((Intervening)Session["VisibilityInterveningFilter"]).Name = TxtFilterName.Text;
            ((Intervening)Session["VisibilityInterveningFilter"]).FirstName = TxtFilterFirstName.Text;
            ((Intervening)Session["VisibilityInterveningFilter"]).SpecialityLabel = TxtFilterSpeciality.Text;
            ((Intervening)Session["VisibilityInterveningFilter"]).InterveningTypeLabel = TxtFilterType.Text;
            ((Intervening)Session["VisibilityInterveningFilter"]).Address = TxtFilterAddress.Text;
            ((Intervening)Session["VisibilityInterveningFilter"]).ConfidentialInformation = TxtFilterConfidentInfo.Text;

            // The filtered subset replaces the session list, so later sorting, paging and
            // selection work on this subset only.
            Session["VisibilityInterveningList"] = LObjInterveningFiltreList;
            // Rebinding is the last step, so the grid shows the new list and the filter text saved
            // just above.
            FillGVIntervening();
        }

        /// <summary>
        /// Binds the intervening grid to the session list, restores selection and page, applies the
        /// confidential-column rule and writes the page label.
        /// </summary>
        private void FillGVIntervening()
        {
            GVIntervening.DataSource = (List<Intervening>)Session["VisibilityInterveningList"];
            GVIntervening.DataBind();
            // Runs after DataBind so PageCount reflects the new data when the stored page index is
            // checked against it.
            InitializeSession((int)Session["VisibilityInterveningCurrentIndex"]);
            // Applied after each bind, so column visibility and width are set again every time the
            // grid is filled.
            ShowConfidentialInformation();
            GVIntervening.UpdateAfterCallBack = true;

            // With no rows the label shows the raw PageIndex; otherwise it shows a 1-based page,
            // e.g. PageIndex 2 of 5 pages gives " Page : 3 / 5".
            if (GVIntervening.Rows.Count == 0 )
            {
                LblStatus.Text = " Page : " + GVIntervening.PageIndex.ToString() + " / " + GVIntervening.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVIntervening.PageIndex + 1).ToString() + " / " + GVIntervening.PageCount.ToString();
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Selects the given row, stores it as the current index and restores the stored page when
        /// that page still exists.
        /// </summary>
        private void InitializeSession(int value)
        {
            GVIntervening.SelectedIndex = value;
            Session["VisibilityInterveningCurrentIndex"] = value;

            // The stored page index is used only while it is below PageCount, e.g. stored 4 with 5
            // pages is restored.
            if ((int)Session["VisibilityInterveningCurrentPageIndex"] < GVIntervening.PageCount)
            {
                GVIntervening.PageIndex = (int)Session["VisibilityInterveningCurrentPageIndex"];
            }
            else
            {
                // When the stored page no longer exists, e.g. stored 4 after a filter leaves 3
                // pages, the grid keeps its current PageIndex and that value is written back to
                // the session.
                Session["VisibilityInterveningCurrentPageIndex"] = GVIntervening.PageIndex;
            }

            GVIntervening.UpdateAfterCallBack = true;
            FillLblCurrentItem();
        }

        /// <summary>
        /// Fetches the intervening visibility list for the current processing code into the
        /// session.
        /// </summary>
        private void InitializeSessionList()
        {
            // Session["Numtraitement"] must be set; calling ToString on a missing entry throws.
            switch (Session["Numtraitement"].ToString())
            {
                case "0302":
                    //Pour afficher la visibilité de l'intervenant référencé sur le projet
                    Session["VisibilityInterveningList"] = ProjectManager.VisibilityIntervenings("Project", ReferencementFlag, 
                        100, ProjectCode, InterveningKey, MnuInterveningRole, SectorCode, StructCode, this.Profile.Culture);
                    break;
                // Any other code leaves the existing session list untouched.
                default:
                    break;
            }
        }



        /// <summary>
        /// Each bound row gets its attributes from the shared Commun helper, which receives this
        /// control, the page and the profile theme.
        /// </summary>
        protected void GVIntervening_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
        }

        /// <summary>
        /// Rebinds first with the stored index, then selects the new row, so the final selection is
        /// e.NewSelectedIndex.
        /// </summary>
        protected void GVIntervening_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            FillGVIntervening();
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Toggles the shared sort direction, records the column and sorts the session list in
        /// place before rebinding.
        /// </summary>
        protected void GVIntervening_Sorting(object sender, GridViewSortEventArgs e)
        {
            // On the first sort the direction is null, so it is set to Ascending and then flipped
            // by the next test; the first sort therefore runs Descending.
            if (Session["RefSortDirection"] == null)
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
            {
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            }
            else
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }

            // The same session keys are used by all three grids, so sorting one grid flips the
            // direction the next sort of any grid starts from.
            Session["SortExpression"] = e.SortExpression;

            ((List<Intervening>)Session["VisibilityInterveningList"]).Sort(new InterveningCollection(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString()));
            // The comparer sorts the stored list itself, so the new order persists in the session
            // for later paging and selection.
            FillGVIntervening();
        }

        /// <summary>
        /// Applies the intervening filter and then moves the selection back to the first row.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVIntervening();
            // Overrides the stored index that FillGVIntervening restored, so the first row is
            // selected after filtering.
            InitializeSession(0);
        }



        /// <summary>
        /// Copies the saved medical-structure filter from the session into its five text boxes, or
        /// clears them when no filter has been stored.
        /// </summary>
        private void PositionFilterMedicalStruct()
        {
            if (((MedicalStruct)Session["VisibilityMedicalStructFilter"]).Flag)
            {
                TxtMedicalStructFilterCorporateName.Text = ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).CorporateName;
                TxtMedicalStructFilterStructType.Text = ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).StructTypeLabel;
                TxtMedicalStructFilterAddressComplete.Text = ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).AddressComplete;
                TxtMedicalStructFilterSector.Text = ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).GeographicalSectorLabel;
                TxtMedicalStructFilterPhone.Text = ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).Phone;
            }
            else
            {
                TxtMedicalStructFilterCorporateName.Text = "";
                TxtMedicalStructFilterStructType.Text = "";
                TxtMedicalStructFilterAddressComplete.Text = "";
                TxtMedicalStructFilterSector.Text = "";
                TxtMedicalStructFilterPhone.Text = "";
            }
        }

        /// <summary>
        /// Reloads the medical-structure list, keeps rows that pass all five text-box tests, stores
        /// the subset and the filter text, then rebinds.
        /// </summary>
        private void FilterGridViewMedicalStruct()
        {
            // As for intervenings, a reload happens only for the codes handled in
            // InitializeSessionListMedicalStruct; otherwise the current session list is filtered
            // again.
            InitializeSessionListMedicalStruct();

            List<MedicalStruct> LObjMedicalStructFiltreList = new List<MedicalStruct>();

            foreach (MedicalStruct LObjMedicalStruct in (List<MedicalStruct>)Session["VisibilityMedicalStructList"])
            {
                LObjMedicalStruct.Flag = true;

                if (Commun.IsEquals(TxtMedicalStructFilterCorporateName, LObjMedicalStruct.CorporateName))
                {
                    LObjMedicalStruct.Flag = false;
                }
                if (Commun.IsEquals(TxtMedicalStructFilterStructType, LObjMedicalStruct.StructTypeLabel))
                {
                    LObjMedicalStruct.Flag = false;
                }
                if (Commun.IsEquals(TxtMedicalStructFilterAddressComplete, LObjMedicalStruct.AddressComplete))
                {
                    LObjMedicalStruct.Flag = false;
                }
                if (Commun.IsEquals(TxtMedicalStructFilterSector, LObjMedicalStruct.GeographicalSectorLabel))
                {
                    LObjMedicalStruct.Flag = false;
                }
                if (Commun.IsEquals(TxtMedicalStructFilterPhone, LObjMedicalStruct.Phone))
                {
                    LObjMedicalStruct.Flag = false;
                }

                if (LObjMedicalStruct.Flag)
                {
                    LObjMedicalStructFiltreList.Add(LObjMedicalStruct);
                }
            }

            // The list is replaced before the filter text is saved; both are complete before
            // FillGridViewMedicalStruct reads them.
            Session["VisibilityMedicalStructList"] = LObjMedicalStructFiltreList;

            ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).Flag = true;
            ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).CorporateName = TxtMedicalStructFilterCorporateName.Text;
            ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).StructTypeLabel = TxtMedicalStructFilterStructType.Text;
            ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).AddressComplete = TxtMedicalStructFilterAddressComplete.Text;
            ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).GeographicalSectorLabel = TxtMedicalStructFilterSector.Text;
            ((MedicalStruct)Session["VisibilityMedicalStructFilter"]).Phone = TxtMedicalStructFilterPhone.Text;

            // Rebinding is the final step, so the grid shows the filtered list after the session
            // has been updated.
            FillGridViewMedicalStruct();
        }

        /// <summary>
        /// Binds the medical-structure grid from the session, restores selection and page, and
        /// writes the shared page label in the same 0- or 1-based way as the intervening grid.
        /// </summary>
        private void FillGridViewMedicalStruct()
        {
            GVMedicalStruct.DataSource = (List<MedicalStruct>)Session["VisibilityMedicalStructList"];
            GVMedicalStruct.DataBind();
            // Called after DataBind so the page-count test sees the newly bound data.
            InitializeSessionMedicalStruct((int)Session["VisibilityMedicalStructCurrentIndex"]);
            GVMedicalStruct.UpdateAfterCallBack = true;

            if (GVMedicalStruct.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVMedicalStruct.PageIndex.ToString() + " / " + GVMedicalStruct.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVMedicalStruct.PageIndex + 1).ToString() + " / " + GVMedicalStruct.PageCount.ToString();
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Fetches the work places for the current processing code into the session list.
        /// </summary>
        private void InitializeSessionListMedicalStruct()
        {
            switch (Session["Numtraitement"].ToString())
            {
                case "0302":
                    //Pour afficher la visibilité sur le lieu d'exercice référencés sur le projet
                    Session["VisibilityMedicalStructList"] = ProjectManager.VisibilityWorkPlaces("Project", ReferencementFlag, 100, ProjectCode, StructCode, InterveningKey, SectorCode, this.Profile.Culture);
                    break;
                // For "0401" the scope depends on InterveningRole: "1" uses the project scope, "6"
                // empties the current session list in place, which must therefore already exist,
                // and any other role uses the intervening scope.
                case "0401":
                    //Pour les lieux d'exercices des intervenants
                    if (InterveningRole == "1") ///Prestataires
                    {
                        // The role "1" case makes the same call as case "0302".
                        Session["VisibilityMedicalStructList"] = ProjectManager.VisibilityWorkPlaces("Project", ReferencementFlag, 100, ProjectCode, StructCode, InterveningKey, SectorCode, this.Profile.Culture);
                    }
                    else
                    {
                        ///Parrain ou tutelles ou commanditaire
                        if (InterveningRole == "6")
                        {
                            ((List<MedicalStruct>)Session["VisibilityMedicalStructList"]).Clear();
                        }
                        else
                        {
                            Session["VisibilityMedicalStructList"] = ProjectManager.VisibilityWorkPlaces("Intervening", ReferencementFlag, 100, ProjectCode, StructCode, InterveningKey, SectorCode, this.Profile.Culture);
                        }
                    }
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Selects the given row and restores the stored page; this grid keeps its page in the
        /// VisibilityWorkPlaceCurrentPageIndex key, not a MedicalStruct-named one.
        /// </summary>
        private void InitializeSessionMedicalStruct(int value)
        {
            GVMedicalStruct.SelectedIndex = value;
            Session["VisibilityMedicalStructCurrentIndex"] = value;

            // The stored page is restored only while it is below PageCount; otherwise the grid's
            // current page is written back to the session.
            if ((int)Session["VisibilityWorkPlaceCurrentPageIndex"] < GVMedicalStruct.PageCount)
            {
                GVMedicalStruct.PageIndex = (int)Session["VisibilityWorkPlaceCurrentPageIndex"];
            }
            else
            {
                Session["VisibilityWorkPlaceCurrentPageIndex"] = GVMedicalStruct.PageIndex;
            }

            GVMedicalStruct.UpdateAfterCallBack = true;
            FillLblCurrentItem();
        }



        /// <summary>
        /// Row attributes come from the same shared helper used by the other two grids.
        /// </summary>
        protected void GVMedicalStruct_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
        }

        /// <summary>
        /// Rebinds with the stored index, then applies the newly chosen row.
        /// </summary>
        protected void GVMedicalStruct_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            FillGridViewMedicalStruct();
            InitializeSessionMedicalStruct(e.NewSelectedIndex);
        }

        /// <summary>
        /// Shares the toggling direction and sort expression keys with the other grids, so the
        /// first sort also runs Descending here.
        /// </summary>
        protected void GVMedicalStruct_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (Session["RefSortDirection"] == null)
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
            {
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            }
            else
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }

            Session["SortExpression"] = e.SortExpression;

            ((List<MedicalStruct>)Session["VisibilityMedicalStructList"]).Sort(new MedicalStructCollection(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString()));
            FillGridViewMedicalStruct();
        }

        /// <summary>
        /// Filters the medical structures and then selects the first row, overriding the index
        /// restored during the rebind.
        /// </summary>
        protected void ImgBtnMedicalStructFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridViewMedicalStruct();
            InitializeSessionMedicalStruct(0);
        }


        /// <summary>
        /// Applies the access rule to the patient grid: columns 1, 2 and 9 and their filter boxes
        /// and buttons are shown only when AccesCode is "1".
        /// </summary>
        private void ShowConfidentialInformationPatient()
        {
            ////Search User
            User LObjUser = new User();
            LObjUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, this.Profile.Culture);

            // Starts from the full width on every call, so hiding takes off a fixed amount only
            // once.
            GVPatient.Width = Unit.Pixel(2820);
            PnlFilterPatient.Width = Unit.Pixel(2820);

            // Any AccesCode other than "1" hides all three columns together with their filter
            // controls.
            if (LObjUser.AccesCode == "1")
            {
                GVPatient.Columns[1].Visible = true;
                GVPatient.Columns[2].Visible = true;
                GVPatient.Columns[9].Visible = true;

                TxtPatientFilterName.Visible = true;
                TxtPatientFilterFirstName.Visible = true;
                TxtPatientFilterConfidentialData.Visible = true;

                ImgBtnPatientFilter1.Visible = true;
                ImgBtnPatientFilter2.Visible = true;
                ImgBtnPatientFilter8.Visible = true;
            }
            else
            {
                GVPatient.Columns[1].Visible = false;
                GVPatient.Columns[2].Visible = false;
                GVPatient.Columns[9].Visible = false;

                TxtPatientFilterName.Visible = false;
                TxtPatientFilterFirstName.Visible = false;
                TxtPatientFilterConfidentialData.Visible = false;

                ImgBtnPatientFilter1.Visible = false;
                ImgBtnPatientFilter2.Visible = false;
                ImgBtnPatientFilter8.Visible = false;
                // Takes the space of the hidden columns off the grid, e.g. 2820 - 400 = 2420
                // pixels, and the filter panel copies that width.
                GVPatient.Width = Unit.Pixel(Convert.ToInt32(GVPatient.Width.Value) - 400);
                PnlFilterPatient.Width = GVPatient.Width;
            }
        }

        /// <summary>
        /// Patient rows get their attributes from the same shared helper.
        /// </summary>
        protected void GVPatient_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
        }

        /// <summary>
        /// Rebinds the patient grid with the stored index, then selects the new row.
        /// </summary>
        protected void GVPatient_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            FillGridViewPatients();
            InitializeSessionPatients(e.NewSelectedIndex);
        }

        /// <summary>
        /// Uses the same shared direction toggle and expression keys as the other grids before
        /// sorting the patient session list in place.
        /// </summary>
        protected void GVPatient_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (Session["RefSortDirection"] == null)
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
            {
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            }
            else
            {
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            }

            Session["SortExpression"] = e.SortExpression;

            ((List<Patient>)Session["VisibilityPatientList"]).Sort(new PatientCollection(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString()));
            FillGridViewPatients();
        }

        /// <summary>
        /// Selects the given patient row, stores it and restores the stored page only while it is
        /// below PageCount, otherwise saving the grid's current page back.
        /// </summary>
        private void InitializeSessionPatients(int value)
        {
            GVPatient.SelectedIndex = value;
            Session["VisibilityPatientCurrentIndex"] = value;

            if ((int)Session["VisibilityPatientCurrentPageIndex"] < GVPatient.PageCount)
            {
                GVPatient.PageIndex = (int)Session["VisibilityPatientCurrentPageIndex"];
            }
            else
            {
                Session["VisibilityPatientCurrentPageIndex"] = GVPatient.PageIndex;
            }

            GVPatient.UpdateAfterCallBack = true;
            FillLblCurrentItem();
        }

        /// <summary>
        /// Fetches the patients for the current processing code; for "0401" role "1" uses the
        /// project scope and any other role uses the intervening scope, and unmatched codes keep
        /// the current list.
        /// </summary>
        private void InitializeSessionListPatients()
        {
            switch (Session["Numtraitement"].ToString())
            {
                case "0302":
                    //Pour afficher la visibilité des patients du projet
                    Session["VisibilityPatientList"] = ProjectManager.VisibilityPatients("Project", ReferencementFlag, 100, ProjectCode, PatientCode, StructCode, InterveningKey, InterveningRole, SectorCode, this.Profile.Culture);
                    break;
                case "0401":
                    //Pour afficher la visibilité des patients civils ou légaux d'un intervenant
                    if (InterveningRole == "1") ///Prestataires
                    {
                        Session["VisibilityPatientList"] = ProjectManager.VisibilityPatients("Project", ReferencementFlag, 100, ProjectCode, PatientCode, StructCode, InterveningKey, InterveningRole, SectorCode, this.Profile.Culture);
                    }
                    else
                    {
                        Session["VisibilityPatientList"] = ProjectManager.VisibilityPatients("Intervening", ReferencementFlag, 100, ProjectCode, PatientCode, StructCode, InterveningKey, InterveningRole, SectorCode, this.Profile.Culture);
                    }
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Public so code outside this class can rebind the patient grid; it needs the patient list
        /// and current index already stored in the session.
        /// </summary>
        public void FillGridViewPatients()
        {
            GVPatient.DataSource = (List<Patient>)Session["VisibilityPatientList"];
            GVPatient.DataBind();
            InitializeSessionPatients((int)Session["VisibilityPatientCurrentIndex"]);
            GVPatient.UpdateAfterCallBack = true;

            // With no rows the label shows the raw PageIndex, otherwise a 1-based page, matching
            // the other two grids.
            if (GVPatient.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVPatient.PageIndex.ToString() + " / " + GVPatient.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVPatient.PageIndex + 1).ToString() + " / " + GVPatient.PageCount.ToString();
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Restores the saved patient filter into its ten text boxes when its Flag is set, and
        /// clears them all otherwise.
        /// </summary>
        private void PositionFilterGridViewPatients()
        {
            if (((Patient)Session["VisibilityPatientFilter"]).Flag)
            {
                TxtPatientFilterPatientCode.Text = ((Patient)Session["VisibilityPatientFilter"]).PatientCode;
                TxtPatientFilterName.Text = ((Patient)Session["VisibilityPatientFilter"]).Name;
                TxtPatientFilterFirstName.Text = ((Patient)Session["VisibilityPatientFilter"]).FirstName;
                TxtPatientFilterSexLabel.Text = ((Patient)Session["VisibilityPatientFilter"]).SexLabel;
                TxtPatientFilterFamilySituationLabel.Text = ((Patient)Session["VisibilityPatientFilter"]).FamilySituationLabel;
                TxtPatientFilterConfidentialData.Text = ((Patient)Session["VisibilityPatientFilter"]).ConfidentialData;
                TxtPatientFilterAddressComplete.Text = ((Patient)Session["VisibilityPatientFilter"]).AddressComplete;

                // The last three boxes use TxtFilter names without the Patient prefix, but they
                // are filled from the same patient filter object.
                TxtFilterStatusLabel.Text = ((Patient)Session["VisibilityPatientFilter"]).StatusLabel;
                TxtFilterDateEndOfProgramm.Text = ((Patient)Session["VisibilityPatientFilter"]).DateEndOfProgrammLabel;
                TxtFilterEndOfProgrammFlagLabel.Text = ((Patient)Session["VisibilityPatientFilter"]).EndOfProgrammFlagLabel;
            }
            else
            {
                TxtPatientFilterPatientCode.Text = "";
                TxtPatientFilterName.Text = "";
                TxtPatientFilterFirstName.Text = "";
                TxtPatientFilterSexLabel.Text = "";
                TxtPatientFilterFamilySituationLabel.Text = "";
                TxtPatientFilterConfidentialData.Text = "";
                TxtPatientFilterAddressComplete.Text = "";

                TxtFilterStatusLabel.Text = "";
                TxtFilterDateEndOfProgramm.Text = "";
                TxtFilterEndOfProgrammFlagLabel.Text = "";
            }
        }

        #endregion //Methods
    }
}
