using System.Web.UI.WebControls;

namespace Modules.Projects.Controls {
    
    
    /// <summary>
    ///Modules_Projects_Controls_WorkPlaceDetail class.
    ///</summary>
    /// <remarks>
    /// Auto-generated class.
    /// </remarks>
    public class Modules_Projects_Controls_WorkPlaceDetail : System.Web.UI.UserControl {
        
        /// <summary>
        ///LblTitle control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblTitle;
        
        /// <summary>
        ///MnuDetail control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::skmMenu.Menu MnuDetail;
        
        /// <summary>
        ///PnlMenu control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlMenu;
        
        /// <summary>
        ///LblDetail control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblDetail;
        
        /// <summary>
        ///lstData control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.DataList lstData;
        
        /// <summary>
        ///PnlView control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlView;
        
        /// <summary>
        ///PnlDetail control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlDetail;
        
        /// <summary>
        ///LblDep control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Label LblDep;
        
        /// <summary>
        ///PnlDep control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlDep;
        
        /// <summary>
        ///PnlGlobalDetail control.
        ///</summary>
        /// <remarks>
        /// Auto-generated field.
        /// To modify move field declaration from designer file to code-behind file.
        /// </remarks>
        protected global::Anthem.Panel PnlGlobalDetail;
        
        /// <summary>
        ///Returns the strongly typed user profile.
        ///</summary>
        protected ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        ///Returns the strongly typed application instance.
        ///</summary>
        protected global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        ///InterveningKey property
        ///</summary>
        private string InterveningKey
        {
            get {
                // A missing session value reads as an empty string, never null.
                if ((Session["D_InterveningKey"] != null))
                {
                    return Session["D_InterveningKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set{ Session["D_InterveningKey"] = value;}
        }
        
        /// <summary>
        ///AdrCode property
        ///</summary>
        /// <value>string of Address code.</value>
        private string AdrCode
        {
            get {
                // A missing session value reads as an empty string, never null.
                if ((Session["D_AdrCode"] != null))
                {
                    return Session["D_AdrCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set{ Session["D_AdrCode"] = value;}
        }
        protected void Page_Load(object sender, System.EventArgs e)
        {
            if (!IsPostBack)
            {
                FillMenu();
                // The starting view comes from the treatment's DefaultViewCode and is stored in
                // session, so the menu handler and later loads share it. Only 0 (detail) and 1
                // (dependencies) switch panels.
                Session["WorkPlaceDetailNumControl"] = BLL.CommunManager.TreatmentsGet("TreatmentCode", Objects.Commun.Commun.WORKPLACETREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                // The unboxing cast requires the session value to be a boxed int. Any other type
                // throws here.
                CheckMenu((int)Session["WorkPlaceDetailNumControl"]);
            }
        }

        /// <summary>
        /// Connection consumer
        /// </summary>
        /// <param name="c">Shared work place data from the provider</param>


        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageWorkPlace c)
        {
            // The session keys are rewritten when the intervening key or the address changes (a
            // doctor's second work place has the same key and its own AdrCode).
            if (InterveningKey != c.InterveningKey || AdrCode != c.AdrCode)
            {
                InterveningKey = c.InterveningKey;
                AdrCode = c.AdrCode;
            }
            // The detail is refilled on every connection call, even when the key has not changed.
            // This keeps the list and the dependency label current after callbacks.
            FillDetail();
        }

        /// <summary>
        /// From a list of treatment extract the module list associated
        /// </summary>
        /// <param name="lstobjtreat">List of Treatment object</param>
        /// <returns>List of strings</returns>
        private System.Collections.Generic.List<string> Nummodule(System.Collections.Generic.List<Objects.Commun.Treatment> lstobjtreat)
        {
            //Sort table
            lstobjtreat.Sort(new Objects.Commun.TreatmentCollection("ModuleCode", SortDirection.Ascending.ToString()));
            System.Collections.Generic.List<string> lstmodule = new System.Collections.Generic.List<string>();
            foreach (Objects.Commun.Treatment objtreatment in lstobjtreat)
            {
                // Contains keeps each module code once. An empty list returns an empty result.
                if (!lstmodule.Contains(objtreatment.ModuleCode))
                {
                    lstmodule.Add(objtreatment.ModuleCode);
                }
            }
            return lstmodule;
        }

        /// <summary>
        /// Get the treatments relatives to a module
        /// </summary>
        /// <param name="lstobjtreat">List of Treatment object</param>
        /// <param name="module">string of Module code</param>
        /// <returns>List of Treatment object of the module</returns>
        private System.Collections.Generic.List<Objects.Commun.Treatment> GetTreatmentByModule(System.Collections.Generic.List<Objects.Commun.Treatment> lstobjtreat, string module)
        {
            //Sort table
            lstobjtreat.Sort(new Objects.Commun.TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
            System.Collections.Generic.List<Objects.Commun.Treatment> lsttreatment = new System.Collections.Generic.List<Objects.Commun.Treatment>();
            foreach (Objects.Commun.Treatment objtreatment in lstobjtreat)
            {
                if (objtreatment.ModuleCode == module)
                {
                    lsttreatment.Add(objtreatment);
                }
            }
            return lsttreatment;
        }

        /// <summary>
        /// Renumbers Orderdep in place into consecutive levels, assuming the list is already sorted
        /// ascending by Orderdep. The level only climbs by one each time a larger value is met. For
        /// example 0,2,2,5 becomes 0,1,1,2. This keeps indentation from skipping steps even when
        /// the stored values have gaps.
        /// </summary>
        private void GetTreatmentPus(System.Collections.Generic.List<Objects.Commun.Treatment> lstobjtreat)
        {
            int pos = 0;
            int prev = 0;
            foreach (Objects.Commun.Treatment objtreatment in lstobjtreat)
            {
                // A value that is larger but jumps ahead still advances pos by one only. So level
                // gaps collapse, and a first value above zero becomes level 1.
                if (objtreatment.Orderdep > prev)
                {
                    pos = pos + 1;
                }
                prev = objtreatment.Orderdep;
                objtreatment.Orderdep = pos;
            }
        }


        /// <summary>
        /// Fill the dependancy label
        /// </summary>
        /// <param name="code">string of Dependency code</param>
        /// <param name="keyWord">string of Dependency key word</param>
        private void FillDep(string code, string keyWord)
        {
            System.Collections.Generic.List<Objects.Commun.Treatment> lstobjtreat = Objects.Commun.Commun.DependencyList("00", keyWord, code, Profile.Culture);
            if (lstobjtreat.Count > 0)
            {
                System.Collections.Generic.List<string> lstmodule = Nummodule(lstobjtreat);
                // This assignment replaces any earlier text, so each FillDep call rebuilds the
                // dependency list from scratch. Labels are concatenated into HTML as they stand.
                LblDep.Text = "<span style='color: #993333'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";
                foreach (string module in lstmodule)
                {
                    System.Collections.Generic.List<Objects.Commun.Treatment> lsttreatment = GetTreatmentByModule(lstobjtreat, module);
                    // The list must be sorted by Orderdep before GetTreatmentPus, which relies on
                    // ascending order to renumber the levels.
                    lsttreatment.Sort(new Objects.Commun.TreatmentCollection(SortDirection.Ascending.ToString(), "Orderdep"));
                    GetTreatmentPus(lsttreatment);
                    foreach (Objects.Commun.Treatment objtreatment in lsttreatment)
                    {
                        // Only levels 0 to 3 are rendered. A treatment renumbered to level 4 or
                        // more adds nothing to the label and is not shown.
                        switch (objtreatment.Orderdep)
                        {
                            case 0:
                                LblDep.Text = LblDep.Text + "<span style='color: #7E8296'><strong>-" + objtreatment.TreatmentLabel + "</strong></span></BR>"; break;
                            case 1:
                                LblDep.Text = LblDep.Text + "<span style='color: #7E8296'>&nbsp;-" + objtreatment.TreatmentLabel + "</span></BR>"; break;
                            case 2:
                                LblDep.Text = LblDep.Text + "<span style='color: #999EB6'>&nbsp;-" + objtreatment.TreatmentLabel + "</span></BR>"; break;
                            case 3:
                                LblDep.Text = LblDep.Text + "<span style='color: #BFC5E4'>&nbsp;-" + objtreatment.TreatmentLabel + "</span></BR>"; break;
                        }
                    }

                }
            }
            else
            {
                // An empty dependency list shows a message instead of the header, so the label
                // always gets overwritten on each fill.
                LblDep.Text = Resources.Messages.EmptyDepandancy;
            }

        }

        private void FillDetail()
        {
            System.Collections.Generic.List<Objects.Projects.WorkPlace> lstobject = new System.Collections.Generic.List<Objects.Projects.WorkPlace>();
            Objects.Projects.WorkPlace objworkPlace = BLL.ProjectManager.WorkPlacesGet("AdrCode", InterveningKey, "", "", AdrCode, Profile.Culture);
            // Dependencies are looked up by the key "InterveningKey-FieldCode". They are skipped
            // when the work place returned has no FieldCode, and LblDep then shows the empty
            // dependency message instead of the previous work place's list.
            if (objworkPlace.FieldCode != null)
            {
                FillDep(InterveningKey + "-" + objworkPlace.FieldCode, "WORKPLACE");
            }
            else
            {
                LblDep.Text = Resources.Messages.EmptyDepandancy;
            }
            //Fill List
            if (!string.IsNullOrEmpty(objworkPlace.AdrCode))
            {
                lstobject.Add(objworkPlace);
            }
            if (lstobject.Count != 0)
            {
                lstData.DataSource = lstobject;
                lstData.DataBind();
                lstData.Visible = true;
                //Fill Labels
                if (lstData.Items[0].FindControl("LblInterveningName") != null) { ((Label)lstData.Items[0].FindControl("LblInterveningName")).Text = Resources.Projects.LblInterveningName + " : "; }
                if (lstData.Items[0].FindControl("LblCorporateName") != null) { ((Label)lstData.Items[0].FindControl("LblCorporateName")).Text = Resources.Projects.LblCorporateName + " : "; }
                if (lstData.Items[0].FindControl("LblStructType") != null) { ((Label)lstData.Items[0].FindControl("LblStructType")).Text = Resources.Projects.LblStructType + " : "; }
                if (lstData.Items[0].FindControl("LblGeographicalSector") != null) { ((Label)lstData.Items[0].FindControl("LblGeographicalSector")).Text = Resources.Commun.LblGeographicalSector + " : "; }
                if (lstData.Items[0].FindControl("LblAddress") != null) { ((Label)lstData.Items[0].FindControl("LblAddress")).Text = Resources.Projects.LblAdr + " : "; }
                if (lstData.Items[0].FindControl("LblPhone") != null) { ((Label)lstData.Items[0].FindControl("LblPhone")).Text = Resources.Commun.LblPhone + " : "; }
                if (lstData.Items[0].FindControl("LblCreatedBy") != null) { ((Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : "; }
                if (lstData.Items[0].FindControl("LblCreatedDate") != null) { ((Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : "; }
                if (lstData.Items[0].FindControl("LblModifiedBy") != null) { ((Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : "; }
                if (lstData.Items[0].FindControl("LblModifiedDate") != null) { ((Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : "; }
            }
            else
            {
                lstData.Visible = false;
            }
            // Anthem only re-renders the list on a callback when UpdateAfterCallBack is set.
            // Without it the changes would not reach the page.
            lstData.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Fill Menu
        /// </summary>

        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);
            // The menu has a single root item, the drop-down image, holding the view entries as
            // sub-items. Sub-item index 0 is Detail and 1 is ListDep, which must match the numbers
            // used in CheckMenu and the click handler.
            MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"] + "/Images/img_mn_down.gif"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDependencyList, "ListDep"));
        }

        /// <summary>
        /// Show and hide Menu Panels
        /// </summary>
        /// <param name="numControl">int of Menu control number</param>
        private void CheckMenu(int numControl)
        {
            // Any number other than 0 or 1 leaves both panels as they were. Only the title is
            // updated for it.
            if (numControl == 0)
            {
                PnlDetail.Visible = true;
                PnlDep.Visible = false;
            }
            else if (numControl == 1)
            {
                PnlDep.Visible = true;
                PnlDetail.Visible = false;

            }
            GetSelectedMenuItem(numControl);
        }

        /// <summary>
        /// Get the selected menu item with numero of menu control
        /// </summary>
        /// <param name="numcontrol">int of Menu control number</param>
        private void GetSelectedMenuItem(int numcontrol)
        {
            // An index past the sub-items gives an empty title instead of an out-of-range error.
            if ((MnuDetail.Items[0].SubItems.Count > numcontrol))
            {
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";
            }
            else
            {
                LblTitle.Text = "";
            }
        }

        /// <summary>
        /// Occurs when a menu item is clicked
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">A MenuItemClickEventArgs that contains the event data.</param>
        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            MnuDetail.ExpandCollapseMenu("MnuDetail");
            switch (e.CommandName)
            {
                // The chosen view number is kept in session so it stays in effect across requests.
                // It must stay in step with the sub-item order set in FillMenu.
                case "Detail": Session["WorkPlaceDetailNumControl"] = 0; CheckMenu((int)Session["WorkPlaceDetailNumControl"]); return;
                case "ListDep": Session["WorkPlaceDetailNumControl"] = 1; CheckMenu((int)Session["WorkPlaceDetailNumControl"]); return;

            }
        }
    }
}
