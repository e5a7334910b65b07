/*
 * The header of an editions screen lets the user pick a predefined selection for the current
 * treatment number, set a begin and end period, open popup windows to edit the selection or its
 * events, and save the dates with Execute. All its state is kept in Session under fixed keys, so
 * whatever reads the same keys, or connects through the web part provider, sees the same values.
 * On first load, Page_Load reads the treatment number from Session["Numtraitement"], then fills
 * labels, calendars, the selection list, control states and dates in that order. Later callbacks
 * keep the session values in step with the controls: a new selection reloads its dates, and any
 * change raises ClearData.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;
using Objects.Editions;
using System.Collections.Generic;
using Objects.Commun;
using System.Data.Common;
using System.Data.SqlClient;
using Resources;
using Privetec;
using System.Data.OleDb;
using BLL;

    namespace Modules.Editions.Controls
    {
        /// <summary>
        /// This class implements the user interface for the Editions module.
        /// </summary>
        public partial class Modules_Editions_Controls_EditionHeader : System.Web.UI.UserControl, IPartageEditSelection
        {
            #region Controls
            protected System.Web.UI.WebControls.Label LblEditionTitile;
            protected Anthem.Panel PnlMenuEditionHedaer;
            protected System.Web.UI.WebControls.Label LblSelection;
            protected Anthem.DropDownList DrpSelection;
            protected Anthem.ImageButton ImgBtnSelection;
            protected Anthem.ImageButton ImgBtnEvent;
            protected System.Web.UI.WebControls.Label LblBeginDate;
            protected Privetec.Web.Controls.DatePicker DTPBeginDate;
            protected System.Web.UI.WebControls.Label LblEndDate;
            protected Privetec.Web.Controls.DatePicker DTPEndDate;
            protected Anthem.Button BtnExecute;
            protected Anthem.Panel PnlEditionHedaer;
            /// <summary>
            /// Casts the current context's profile to ProfileCommon, which supplies the Culture and
            /// Theme used throughout this control.
            /// </summary>
            protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
            #endregion
            /// <summary>
            /// Gets or sets the 'IsExecuted' value.
            /// </summary>
            /// <value>The 'IsExecuted' value.</value> 
            public bool IsExecuted
            {
                // The first read stores false under the key, so later reads take the first branch
                // and the value survives between requests.
                get
                {
                    if (Session["IsExecuted"] != null)
                        return ((bool)(Session["IsExecuted"]));
                    Session["IsExecuted"] = false;
                    return ((bool)(Session["IsExecuted"]));
                }
                set
                {
                    Session["IsExecuted"] = value;
                }
            }

            /// <summary>
            /// Gets or sets the 'ClearData' value.
            /// </summary>
            /// <value>The 'ClearData' value.</value> 
            public bool ClearData
            {
                // The first read stores false; within this control ClearData is only ever set to
                // true, by the selection and date change handlers.
                get
                {
                    if (Session["ClearData"] != null)
                        return ((bool)(Session["ClearData"]));
                    Session["ClearData"] = false;
                    return ((bool)(Session["ClearData"]));
                }
                set
                {
                    Session["ClearData"] = value;
                }
            }
            /// <summary>
            /// Gets or sets the 'Objesh' value.
            /// </summary>
            /// <value>The 'Objesh' value.</value> 
            public EditSelectionHeader Objesh
            {
                // Built lazily from the treatment number and selection code in session at the time
                // of the first read, then cached until a setter replaces it.
                get
                {
                    if (Session["Objesh"] != null)
                        return ((EditSelectionHeader)(Session["Objesh"]));
                    Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode,
                        Page.User.Identity.Name, Profile.Culture);
                    return ((EditSelectionHeader)(Session["Objesh"]));
                }
                set
                {
                    Session["Objesh"] = value;
                }
            }

            /// <summary>
            /// Gets or sets the 'EditionNumTreat' value.
            /// </summary>
            /// <value>The 'EditionNumTreat' value.</value> 
            public string EditionNumTreat
            {
                // Returns an empty string when no treatment number has been stored yet.
                get
                {
                    if (Session["EditionNumTreat"] != null)
                        return (Session["EditionNumTreat"].ToString());

                    return ("");
                }
                set
                {
                    // The cached header is rebuilt only when an earlier value exists and differs,
                    // so the first assignment of a session only stores the value. Example: session
                    // holds "0501" and "0502" is assigned, so Objesh is rebuilt for "0502";
                    // session holds nothing and "0501" is assigned, so only the key is written.
                    if (Session["EditionNumTreat"] != null && Session["EditionNumTreat"].ToString() != value)
                    {
                        // Uses value rather than the property because the session key is written
                        // only on the next line.
                        Session["Objesh"] = new EditSelectionHeader("SelectionCode", value, SelectionCode,
                            Page.User.Identity.Name, Profile.Culture);
                    }
                    Session["EditionNumTreat"] = value;
                    
                }
            }
            /// <summary>
            /// Gets or sets the 'SelectionCode' value.
            /// </summary>
            /// <value>The 'SelectionCode' value.</value> 
            public string SelectionCode
            {
                get
                {
                    if (Session["SelectionCode"] != null)
                        return (Session["SelectionCode"].ToString());
                    return ("");
                }
                set
                {
                    // The cached header is rebuilt whenever the code changes, the first choice of
                    // a session included: the report read it at page load, before any choice, and
                    // cached it empty. The rebuild uses the treatment number currently in session.
                    if (SelectionCode != value)
                    {
                        // Passes value explicitly because Session["SelectionCode"] still holds the
                        // old code at this point.
                        Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, value,
                                            Page.User.Identity.Name, Profile.Culture);
                    }
                    Session["SelectionCode"] = value;
                }
            }
            /// <summary>
            /// Gets or sets the 'BeginPeriod' value.
            /// </summary>
            /// <value>The 'BeginPeriod' value.</value> 
            public DateTime BeginPeriod
            {
                get
                {
                    if (Session["P_BeginPeriod"] != null)
                        return ((DateTime)(Session["P_BeginPeriod"]));
                    // Convert.ToDateTime parses with the current culture; day and month are both
                    // 01, so the day/month order of the culture does not change the result.
                    Session["P_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                    return ((DateTime)(Session["P_BeginPeriod"]));
                }
                set
                {
                    Session["P_BeginPeriod"] = value;
                }
            }

            /// <summary>
            /// Gets or sets the 'EndPeriod' value.
            /// </summary>
            /// <value>The 'EndPeriod' value.</value> 
            public DateTime EndPeriod
            {
                get
                {
                    if (Session["P_EndPeriod"] != null)
                        return ((DateTime)(Session["P_EndPeriod"]));
                    // Same default pattern as BeginPeriod: a far end date that is stored on the
                    // first read.
                    Session["P_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                    return ((DateTime)(Session["P_EndPeriod"]));
                }
                set
                {
                    Session["P_EndPeriod"] = value;
                }
            }
            #region Interface

            /// <summary>
            /// Exposes this control to connected web parts under the connection point
            /// "FournisseurConsommateur"; consumers receive the control itself and read its
            /// session-backed properties.
            /// </summary>
            [ConnectionProvider("FournisseurConsommateur")]
            public IPartageEditSelection PartageEditSelection()
            {
                return (this);
            }
#endregion

            #region Methods

            #region Generic_Methods

            /// <summary>
            /// This procedure allows you to initialize globalisation
            /// </summary>
            private void InitializeGlobalisation()
            {

                // The title comes from a reference label looked up by the treatment number, so
                // EditionNumTreat must be set before this runs.
                LblEditionTitile.Text = BLL.CommunManager.ReferencesGetLabel("KeyCode", EditionNumTreat, "MNUTREAT", Profile.Culture);
                LblSelection.Text = Resources.Editions.LblPredefinieSelection;
                LblBeginDate.Text = Resources.Editions.LblBeginPeriode;
                LblEndDate.Text = Resources.Editions.LblEndingPeriode;
                ImgBtnSelection.ToolTip = Resources.Editions.LblEditSelection;
                ImgBtnEvent.ToolTip = Resources.Editions.LblEditEvent;
                BtnExecute.Text = Resources.Editions.LblExecute;
            }
            /// <summary>
            /// This procedure allows you to view controls
            /// </summary>

            private void ViewControls()
            {
                // Each listed treatment number sets whether the date pickers are enabled and
                // whether the events button shows. Only "0502", "0506" and "0510" show the events
                // button, and only "0505" disables the end date. Any other value, including an
                // empty one, leaves the controls as the markup defines them.
                switch (EditionNumTreat)
                {
                    case "0501":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = false;

                        break;
                    case "0502":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = true;


                        break;
                    case "0503":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = false;


                        break;
                    case "0504":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = false;

                       break;
                    case "0505":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = false;
                        ImgBtnEvent.Visible = false;
                        // In Page_Load, FillDateInfo runs after this method and assigns
                        // DTPBeginDate.DateValue again.
                        DTPBeginDate.DateValue = DateTime.Now;

                        break;
                    case "0506":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = true;

                        break;
                    case "0507":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = false;

                        break;
                    case "0508":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = false;

                        break;
                    case "0509":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = false;

                        break;
                    case "0510":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = true;

                        break;
                    case "0512":
                        DTPBeginDate.Enabled = true;
                        DTPEndDate.Enabled = true;
                        ImgBtnEvent.Visible = false;

                        break;
                    default:
                        break;
                }
                // Has Anthem re-render the events button after each callback, so changes to its
                // Visible or Enabled state reach the browser without a full postback.
                ImgBtnEvent.AutoUpdateAfterCallBack = true;
            }
        #endregion

            /// <summary>
            /// Runs only on the first request. Later callbacks keep their state through Session and
            /// view state.
            /// </summary>
            protected void Page_Load(object sender, EventArgs e)
            {
                if (!IsPostBack)
	            {
                    // Without a treatment number in session, the control stays uninitialised: no
                    // labels, no selection list and no dates.
                    if (Session["Numtraitement"] == null)
                        return;
                    // Assigned through the setter, so a different treatment number left in session
                    // from before rebuilds the cached header.
                    EditionNumTreat = Session["Numtraitement"].ToString();
                    InitializeGlobalisation();
                    Objects.Commun.Commun.ApplySkinToCalendar(DTPBeginDate, Profile.Theme, Profile.Culture);
                    Objects.Commun.Commun.ApplySkinToCalendar(DTPEndDate, Profile.Theme, Profile.Culture);
                    // The list is filled before ViewControls, so the button Enabled states set
                    // here and the Visible states set there apply together. FillDateInfo comes
                    // last because it depends on SelectionCode.
                    FillDrpSelection();
                    ViewControls();
                    FillDateInfo();
        	    }
            }

            /// <summary>
            /// Loads the saved dates of the current selection into both pickers, then copies the
            /// picker text into BeginPeriod and EndPeriod. It builds a fresh header rather than
            /// reading the cached Objesh.
            /// </summary>
            private void FillDateInfo()
            {
                EditSelectionHeader l_obj = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode,
                                Page.User.Identity.Name, Profile.Culture);
                if (string.IsNullOrEmpty(l_obj.StartDate))
	            {
                    // A missing date is replaced with DateTime.MinValue as a short date string, so
                    // the Convert.ToDateTime calls below never receive an empty string.
                    // ToShortDateString and Convert.ToDateTime both use the current culture, so
                    // the string parses back.
                    l_obj.StartDate = DateTime.MinValue.ToShortDateString();
	            }
                if (string.IsNullOrEmpty(l_obj.EndDate))
                {
                    l_obj.EndDate = DateTime.MinValue.ToShortDateString();
                }
                
                DTPBeginDate.DateValue = Convert.ToDateTime(l_obj.StartDate);
                DTPEndDate.DateValue = Convert.ToDateTime(l_obj.EndDate);
                // When the picker text fails IsDate, the period falls back to the same 1999
                // default that the BeginPeriod getter uses.
                if (!Objects.Commun.Commun.IsDate(DTPBeginDate.TextValue))
                {
                    BeginPeriod = Convert.ToDateTime("01/01/1999");
                }
                else
                {
                    BeginPeriod = Convert.ToDateTime(DTPBeginDate.TextValue);
                }
                // The end of the period falls back to the 2040 default in the same way.
                if (!Objects.Commun.Commun.IsDate(DTPEndDate.TextValue))
                {
                    EndPeriod = Convert.ToDateTime("01/01/2040");
                }
                else
                {
                    EndPeriod = Convert.ToDateTime(DTPEndDate.TextValue);
                }
            }
            /// <summary>
            /// Queues script, run after the Anthem callback, that opens the selection editor. It
            /// passes the value shown in the drop-down, which may differ from the SelectionCode
            /// saved in session. Session["SitePath"] must be set, otherwise ToString throws.
            /// </summary>
            protected void ImgBtnSelection_Click(object sender, ImageClickEventArgs e)
            {
                // Both popup handlers use the window name 'Selection', so opening one loads into
                // the window the other opened.
                Anthem.Manager.AddScriptForClientSideEval
                (String.Format("gobjWin=window.open(\"/"
                      + Session["SitePath"].ToString()
                      + "/Modules/Editions/WebUI/Selection.aspx?EditionNumTreat=" + EditionNumTreat
                      + "&SelectionCode=" + DrpSelection.SelectedValue
                      + "\",'Selection','left=100,top=150,width=810,height=435,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            private void FillDrpSelection()
            {
                List<EditSelectionHeader> l_SelectionHeaderList = new List<EditSelectionHeader>();
                // Fetches the selections that match the treatment number through the "EditionCode"
                // filter. Each item shows SelectionLabelExtend and carries SelectionCode as its
                // value.
                l_SelectionHeaderList = BLL.EditionManager.EditSelectionHeaderList("EditionCode",EditionNumTreat, "", 
				Page.User.Identity.Name, Profile.Culture);
                DrpSelection.Items.Clear();
                foreach (EditSelectionHeader l_Item in l_SelectionHeaderList)
                {
                    DrpSelection.Items.Add(new ListItem(l_Item.SelectionLabelExtend, l_Item.SelectionCode));
                }
                // The count is checked before the blank item is added, so the buttons are enabled
                // only when the filter returned at least one real selection.
                if (DrpSelection.Items.Count == 0)
                {

                    ImgBtnEvent.Enabled = false;
                    BtnExecute.Enabled = false;
                }
                else
                {
                    ImgBtnEvent.Enabled = true;
                    BtnExecute.Enabled = true;
                }
                // Ensures a blank entry with value "0" exists. Example: two selections give three
                // items, while an empty result gives just the blank item and disabled buttons.
                if (DrpSelection.Items.Count == 0 || DrpSelection.Items.FindByValue("0")==null)
                      {DrpSelection.Items.Add(new ListItem("", "0"));}
                Objects.Commun.Commun.SortDrp(DrpSelection,true);
                // Restores the selection stored in session if it is still in the list; otherwise
                // the list keeps its default selected item.
                if (DrpSelection.Items.FindByValue(SelectionCode) !=null)
                {
                    DrpSelection.SelectedValue = SelectionCode;
                }

            }
            /// <summary>
            /// Same mechanism as the selection popup, opening the events page with the drop-down's
            /// current value in a smaller window.
            /// </summary>
            protected void ImgBtnEvent_Click(object sender, ImageClickEventArgs e)
            {
                Anthem.Manager.AddScriptForClientSideEval
                (String.Format("gobjWin=window.open(\"/"
                      + Session["SitePath"].ToString() 
                      + "/Modules/Editions/WebUI/Events.aspx?EditionNumTreat=" + EditionNumTreat + "&SelectionCode=" + DrpSelection.SelectedValue
                      + "\",'Selection','left=125,top=300,width=785,height=215,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }

            /// <summary>
            /// Saving the drop-down value through the setter rebuilds Objesh when the code changes,
            /// before the header is read again here.
            /// </summary>
            protected void BtnExecute_Click(object sender, EventArgs e)
            {
                SelectionCode = DrpSelection.SelectedValue;
                EditSelectionHeader l_obj = new EditSelectionHeader("SelectionCode", EditionNumTreat,
                    SelectionCode, Page.User.Identity.Name, Profile.Culture);
                // Dates are written only when the lookup returned a header with a selection code.
                // Otherwise nothing is saved and the periods keep their previous values.
                if (!string.IsNullOrEmpty(l_obj.SelectionCode))
                {
                    // Stores the raw textbox text as typed, not the parsed TextValue. The period
                    // assignments below parse TextValue on their own.
                    l_obj.EndDate = DTPEndDate.txtDate.Text;
                    l_obj.StartDate = DTPBeginDate.txtDate.Text;
                    BLL.EditionManager.EditSelectionHeaderUpdate("MajSelctDate", l_obj);
                    if (!Objects.Commun.Commun.IsDate(DTPBeginDate.TextValue))
                    {
                        BeginPeriod = Convert.ToDateTime("01/01/1999");
                    }
                    else
                    {
                        BeginPeriod = Convert.ToDateTime(DTPBeginDate.TextValue);
                    }
                    if (!Objects.Commun.Commun.IsDate(DTPEndDate.TextValue))
                    {
                        EndPeriod = Convert.ToDateTime("01/01/2040");
                    }
                    else
                    {
                        EndPeriod = Convert.ToDateTime(DTPEndDate.TextValue);
                    }
                }
                // Reset on every click, whether or not dates were saved.
                IsExecuted = false;
            }
            /// <summary>
            /// The setter rebuilds the cached header for the new code. FillDateInfo then shows that
            /// selection's saved dates, and ClearData signals that data built for the old selection
            /// no longer applies.
            /// </summary>
            protected void DrpSelection_SelectedIndexChanged(object sender, EventArgs e)
            {
                SelectionCode = DrpSelection.SelectedValue;
                FillDateInfo();
                ClearData = true;
            }
            /// <summary>
            /// Editing a date only raises ClearData. BeginPeriod and EndPeriod stay unchanged until
            /// Execute or a change of selection.
            /// </summary>
            protected void DTPBeginDate_SelectionChanged(object sender, CommandEventArgs e)
            {
                ClearData = true;
            }
            /// <summary>
            /// Same as the begin date: the end date change is recorded only through ClearData until
            /// Execute runs.
            /// </summary>
            protected void DTPEndDate_SelectionChanged(object sender, CommandEventArgs e)
            {
                ClearData = true;
            }

            #endregion
      }
    }
