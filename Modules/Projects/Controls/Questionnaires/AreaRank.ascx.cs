/*
 * Lets a user reorder up to eight questionnaire areas, kept in a session-stored form header,
 * across two list boxes of four slots each: left for ranks 1 to 4 and right for ranks 5 to 8. On
 * first load both lists are filled with placeholders, then each area's label and sequence number
 * are written into the slot for its rank. Selecting a slot shows that area in a docked detail
 * control. The up and down buttons shift the selected item within its list and, at an edge, swap
 * it with the end item of the other list. Saving turns slot positions back into ranks, inserts
 * every area and reloads the opener window.
 */
using System;
using System.Web.UI.WebControls;
using Telerik.WebControls;

namespace Modules.Projects.Controls.Questionnaires
{
    public partial class Modules_Projects_Controls_Questionnaires_AreaRank : System.Web.UI.UserControl
    {
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        protected global::System.Web.UI.WebControls.Panel PnlMenu;
        protected global::Anthem.ImageButton ImgBtnHaut;
        protected global::Anthem.ImageButton ImgBtnBas;
        protected global::Anthem.ListBox lstLeftArea;
        protected global::Anthem.ListBox lstRightArea;
        protected global::Anthem.Label LblArea1;
        protected global::Anthem.ImageButton ImgBtnMAZ1;
        protected global::Anthem.ImageButton ImgBtnCut1;
        protected global::Anthem.ImageButton ImgBtnPaste1;
        protected global::Anthem.Image ImgEdit1;
        protected global::Anthem.Image ImgCollapseExpand1;
        protected global::Anthem.Panel PnlRadDockingZone1;
        protected global::Telerik.WebControls.RadDockableObject RadDockableObject1;
        protected global::Telerik.WebControls.RadDockingZone RadDockingZone1;
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        protected global::Telerik.WebControls.RadDockingManager RDM;
        protected global::Anthem.ImageButton ImgBtnSave;
        protected global::Anthem.ImageButton ImgBtnCancel;
        /// <summary>
        /// Lazily creates the form header under the session key "Form", so every request in the
        /// session reads and edits the same object; the setter replaces it outright.
        /// </summary>
        public Objects.Projects.FormHeader Form
        {
            get
            {
                if (Session["Form"] == null)
                {
                    Session["Form"] = new Objects.Projects.FormHeader();
                }
                return (Objects.Projects.FormHeader)Session["Form"];
            }
            set { Session["Form"] = value; }
        }
        protected void Page_Load(object sender, EventArgs e)
        {
            // Called before the IsPostBack check, so the click script and hover effects are
            // attached on every load, postbacks included.
            AddSabierToControls();

            if (!Page.IsPostBack)
            {
                //Init Globalisation
                InitializationGlobalisation();

                //Init Area ListBox
                FillLstArea();

                //Init Graphique
                Objects.Commun.Commun.SetSginToRDM(RDM, Profile.Theme);
            }
        }
        private void AddSabierToControls()
        {
            Anthem.Image ImgTmp2 = (Anthem.Image)RadDockingZone1.FindControl("ImgCollapseExpand1");
            // The script receives the dockable object's client ID and two image paths under
            // /{SitePath}/App_Themes/{Theme}_{Culture}/Images/ImgCommun/. Session["SitePath"] must
            // be set, or ToString on the null entry throws.
            ImgTmp2.Attributes.Add("onClick", "ExpandDockableObject('" + RadDockableObject1.ClientID + "','/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_expand.gif','/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/img_mn_collapse.gif',this);");

            //Button UP,Down
            Objects.Commun.Commun.AddSurvol(ImgBtnHaut);
            Objects.Commun.Commun.AddSurvol(ImgBtnBas);
        }
        private void InitializationGlobalisation()
        {
            ImgBtnHaut.ToolTip = Resources.Commun.ImgBtnTop;
            ImgBtnBas.ToolTip = Resources.Commun.ImgBtnBottom;
        }
        private void FillLstArea()
        {
            //Clear Items
            lstLeftArea.Items.Clear();
            // Both lists are rebuilt from scratch, so calling this again discards any unsaved
            // reordering.
            lstRightArea.Items.Clear();

            //Fill with empty
            for (int i = 1; i <= 8; i++)
            {
                if (i <= 4)
                {
                    lstLeftArea.Items.Add(new ListItem(Resources.Commun.LblEmpty, "#" + i));
                }
                else
                {
                    lstRightArea.Items.Add(new ListItem(Resources.Commun.LblEmpty, "#" + i));
                }
            }

            //Fill with area name
            for (int i = 1; i <= 8; i++)
            {
                // A result of -1 is taken as no area holding rank i, and that slot keeps its
                // placeholder.
                if (Form.GetAreaIndex(i) != -1)
                {
                    // The list is chosen by the area's stored rank, and the slot by i. For
                    // example, rank 6 fills lstRightArea.Items[1].
                    if (Form[Form.GetAreaIndex(i)].AreaRank <= 4)
                    {
                        lstLeftArea.Items[i - 1].Text = Form[Form.GetAreaIndex(i)].AreaLabel;
                        lstLeftArea.Items[i - 1].Value = Form[Form.GetAreaIndex(i)].SequenceArea.ToString();
                    }
                    else
                    {
                        lstRightArea.Items[i - 5].Text = Form[Form.GetAreaIndex(i)].AreaLabel;
                        lstRightArea.Items[i - 5].Value = Form[Form.GetAreaIndex(i)].SequenceArea.ToString();
                    }
                }
            }
            // Flags both Anthem list boxes to be re-rendered in the callback response.
            lstLeftArea.UpdateAfterCallBack = true;
            lstRightArea.UpdateAfterCallBack = true;
        }
        protected void lstLeftArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Clearing the other list leaves at most one selected slot across both lists. The move
            // buttons depend on this to decide which list to act on.
            lstRightArea.SelectedIndex = -1;
            lstRightArea.UpdateAfterCallBack = true;

            // The rank passed is the slot position, not the item's value. The third left slot
            // gives rank 3, and in the right handler the first slot gives rank 5. AreaRank values
            // in Form change only in SaveForm, so after an unsaved move this rank may not match
            // the item now shown in that slot.
            if (lstLeftArea.SelectedValue != string.Empty)
            {
                BindData(Convert.ToInt32(lstLeftArea.SelectedIndex + 1));
            }
        }
        protected void lstRightArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            lstLeftArea.SelectedIndex = -1;
            lstLeftArea.UpdateAfterCallBack = true;

            if (lstRightArea.SelectedValue != string.Empty)
            {
                BindData(Convert.ToInt32(lstRightArea.SelectedIndex + 5));
            }
        }
        /// <summary>
        /// Looks up the area holding the given rank. If one exists, the header label gets its name
        /// and the nested "Area1" control gets its data and rebuilds its question list. Otherwise
        /// the label is blanked and the nested control is cleared.
        /// </summary>
        private void BindData(int areaRank)
        {
            if (Form.GetAreaIndex(areaRank) != -1)
            {
                Modules_Projects_Controls_Questionnaires_Area O_AreaP1;


                O_AreaP1 = (Modules_Projects_Controls_Questionnaires_Area)RadDockableObject1.FindControl("Area1");
                ((Anthem.Label)RadDockingZone1.FindControl("LblArea1")).Text = Form[Form.GetAreaIndex(areaRank)].AreaLabel;
                ((Anthem.Label)RadDockingZone1.FindControl("LblArea1")).UpdateAfterCallBack = true;
                O_AreaP1.AreaData = Form[Form.GetAreaIndex(areaRank)];
                O_AreaP1.SetQuestionList();
            }
            else
            {
                Modules_Projects_Controls_Questionnaires_Area O_AreaP1;
                O_AreaP1 = (Modules_Projects_Controls_Questionnaires_Area)RadDockableObject1.FindControl("Area1");
                ((Anthem.Label)RadDockingZone1.FindControl("LblArea1")).Text = "";
                ((Anthem.Label)RadDockingZone1.FindControl("LblArea1")).UpdateAfterCallBack = true;
                O_AreaP1.Clear();
            }
        }
        /// <summary>
        /// The arguments of these four docking lookups are ignored: the single dockable object and
        /// single zone are returned, with fixed ids "1" and "8".
        /// </summary>
        public RadDockableObject GetObject(string id)
        {
            return RadDockableObject1;
        }
        public string GetIdObject(RadDockableObject wpz)
        {
            return "1";
        }
        public RadDockingZone GetZone(string id)
        {
            return RadDockingZone1;
        }
        public string GetIdZone(RadDockingZone wpz)
        {
            return "8";
        }
        /// <summary>
        /// The right list is checked first, but only one list can hold a selection. The selected
        /// value is remembered before the move and reselected afterwards if it is still in the same
        /// list. When MoveUp has swapped it into the other list, FindByValue finds nothing and no
        /// selection is restored.
        /// </summary>
        protected void ImgBtnHaut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            string SelVal;
            SelVal = "";
            if (lstRightArea.SelectedIndex != -1)
            {
                SelVal = lstRightArea.SelectedValue;
                lstLeftArea.SelectedIndex = -1;
                MoveUp(lstRightArea, lstLeftArea);
                if (lstRightArea.Items.FindByValue(SelVal) != null)
                {
                    lstRightArea.SelectedValue = SelVal;
                }
            }
            else if (lstLeftArea.SelectedIndex != -1)
            {
                SelVal = lstLeftArea.SelectedValue;
                lstRightArea.SelectedIndex = -1;
                MoveUp(lstLeftArea, lstRightArea);
                if (lstLeftArea.Items.FindByValue(SelVal) != null)
                {
                    lstLeftArea.SelectedValue = SelVal;
                }
            }
            lstRightArea.UpdateAfterCallBack = true;
            lstLeftArea.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Mirrors ImgBtnHaut_Click, but moves the selected item down through MoveDown.
        /// </summary>
        protected void ImgBtnBas_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            string SelVal;
            SelVal = "";
            if (lstRightArea.SelectedIndex != -1)
            {
                lstLeftArea.SelectedIndex = -1;
                MoveDown(lstRightArea, lstLeftArea);
                if (lstRightArea.Items.FindByValue(SelVal) != null)
                {
                    lstRightArea.SelectedValue = SelVal;
                }
            }
            else if (lstLeftArea.SelectedIndex != -1)
            {
                lstRightArea.SelectedIndex = -1;
                MoveDown(lstLeftArea, lstRightArea);
                if (lstLeftArea.Items.FindByValue(SelVal) != null)
                {
                    lstLeftArea.SelectedValue = SelVal;
                }
            }
            lstRightArea.UpdateAfterCallBack = true;
            lstLeftArea.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// SaveForm must run first so each area's AreaRank matches the current list order before
        /// FormAreaInsert is called on every area in the form. The opener page is then reloaded,
        /// and this popup stays open.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            SaveForm();

            //Save all area
            for (int i = 0; i < Form.Count; i++)
            {
                Form[i].FormAreaInsert();
            }

            //Reload parrent
            Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
        }
        /// <summary>
        /// Leaves Form untouched. Ranks are only written by SaveForm, so reordering done since the
        /// last save is not applied to any area.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            //Reload parrent
            Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");

            //Close Popup
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }
        /// <summary>
        /// Walks the origin list from top to bottom. If the selected item is first, it swaps with
        /// the destination's last item, so each list still holds four items. For example, with
        /// right list [E,F,G,H] and E selected, E goes to the end of the left list and the left
        /// list's last item becomes the first item of the right list.
        /// </summary>
        public void MoveUp(Anthem.ListBox lstOriginArea, Anthem.ListBox lstDestinationArea)
        {
            for (int i = 0; i < lstOriginArea.Items.Count; i++)
            {
                if (lstOriginArea.Items[i].Selected)
                {
                    if (lstOriginArea.SelectedIndex == 0)
                    {
                        ListItem li = lstOriginArea.Items[0];
                        ListItem lr = lstDestinationArea.Items[lstDestinationArea.Items.Count - 1];

                        //Move Item From Origin to destination
                        lstOriginArea.Items.Remove(li);
                        lstOriginArea.Items.Insert(0, lr);
                        lstDestinationArea.Items.Remove(lr);
                        lstDestinationArea.Items.Insert(lstDestinationArea.Items.Count, li);
                    }
                    else
                    {
                        // An item inside the list moves up one place only when the item above it
                        // is not also selected. It is removed, reinserted at i - 1 and marked
                        // selected again.
                        if (i > 0)
                        {
                            if (lstOriginArea.Items[i - 1].Selected == false)
                            {
                                ListItem li = lstOriginArea.Items[i];
                                lstOriginArea.Items.Remove(li);
                                lstOriginArea.Items.Insert(i - 1, li);
                                lstOriginArea.Items[i - 1].Selected = true;
                            }
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Works the same way as MoveUp but walks from the bottom up. When the selected item is
        /// last, it trades places with the destination's first item.
        /// </summary>
        public void MoveDown(Anthem.ListBox lstOriginArea, Anthem.ListBox lstDestinationArea)
        {
            int il_upper_bound = lstOriginArea.Items.Count - 1;
            for (int i = il_upper_bound; i > -1; i--)
            {
                if (lstOriginArea.Items[i].Selected)
                {
                    if (lstOriginArea.SelectedIndex == lstOriginArea.Items.Count - 1)
                    {
                        // Both lists hold four items, so the destination count minus one is also
                        // the origin's last index. With left [A,B,C,D] and D selected, D becomes
                        // the first item of the right list and that list's old first item goes to
                        // the end of the left list.
                        ListItem Le = lstOriginArea.Items[lstDestinationArea.Items.Count - 1];
                        ListItem fe = lstDestinationArea.Items[0];

                        //Move Item From Origin to destination
                        lstOriginArea.Items.Remove(Le);
                        lstOriginArea.Items.Insert(lstOriginArea.Items.Count, fe);
                        lstDestinationArea.Items.Remove(fe);
                        lstDestinationArea.Items.Insert(0, Le);
                    }
                    else
                    {
                        // The last item is skipped here. A selected item moves down only if the
                        // one below it is not also selected.
                        if (i < il_upper_bound)
                        {
                            if (lstOriginArea.Items[i + 1].Selected == false)
                            {
                                ListItem li = lstOriginArea.Items[i];
                                lstOriginArea.Items.Remove(li);
                                lstOriginArea.Items.Insert(i + 1, li);
                                lstOriginArea.Items[i + 1].Selected = true;
                            }
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Turns each slot's position into a rank. Left slots give ranks 1 to 4 and right slots
        /// give ranks 5 to 8. For example, a value of "12" in the second left slot sets AreaRank to
        /// 2 on the area whose sequence is 12.
        /// </summary>
        private void SaveForm()
        {
            for (int i = 1; i <= lstLeftArea.Items.Count; i++)
            {
                // Placeholder values and values that match no area's sequence are skipped. Any
                // area not found in either list keeps its previous rank.
                if (Objects.Commun.Commun.IsNumeric(lstLeftArea.Items[i - 1].Value))
                {
                    if (Form.GetAreaIndexBySequence(Convert.ToInt32(lstLeftArea.Items[i - 1].Value)) != -1)
                    {
                        Form[Form.GetAreaIndexBySequence(Convert.ToInt32(lstLeftArea.Items[i - 1].Value))].AreaRank = i;
                    }
                }
            }
            // Unlike the left loop, this loop assumes exactly four right items and reads indexes 0
            // to 3.
            for (int i = 5; i <= 8; i++)
            {
                if (Objects.Commun.Commun.IsNumeric(lstRightArea.Items[i - 5].Value))
                {
                    if (Form.GetAreaIndexBySequence(Convert.ToInt32(lstRightArea.Items[i - 5].Value)) != -1)
                    {
                        Form[Form.GetAreaIndexBySequence(Convert.ToInt32(lstRightArea.Items[i - 5].Value))].AreaRank = i;
                    }
                }
            }
        }
    }
}
