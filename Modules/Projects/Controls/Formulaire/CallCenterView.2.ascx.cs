/*
 * Shows one applicant's call-center record as a user control. On each load it refreshes session
 * state and runs a header query with the session codes, then fills the fixed header labels and
 * project logo. When no applicant is set it switches instead to a new-record layout, with some
 * fields hidden and others in red. When XMLDATA holds text, the text is parsed into _xmlData and
 * turned into nested area and rubric lists in _ilstAreaNode, either from the database (InitData)
 * or from the XML tree (XmlDataDecodePage); InitBody then builds one docking object per visible
 * area. Most state lives in Session keys read by other pages, so InitGlobalVariables runs before
 * anything reads LOGINCODE or NOSTRUCTURE, and BLLoadPatientDetailData sets the XMLDATA text and
 * differential counters that the later XML step reads. Click and selection handlers mostly write
 * session keys and redirect, so the next request rebuilds the view from session.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using System.Data;
using System.Data.SqlClient;

// Level WEB
using Telerik.WebControls;
using Telerik.RadDockUtils;

namespace Modules.Projects.Controls.Formulaire
{
    public partial class Modules_Projects_Controls_Formulaire_CallCenterView : System.Web.UI.UserControl
    {
        #region Properties
        /// <summary>
        /// View mode chosen by the host. Only Play shows the collapse-all and expand-all images.
        /// Play and Custom let InitBody record rubric positions, and NewTransit makes the first
        /// request load the last patient code for the selected rule.
        /// </summary>
        public enum Mode { NewTransit, Play, Reset, Custom };

        /// <summary>
        /// Instance state only. A fresh control holds NewTransit, the first enum value, until eMode
        /// is set. Values assigned just before Response.Redirect do not reach the next request,
        /// because that request builds a new control instance.
        /// </summary>
        private Mode _eMode;
        /// <summary>
        /// Plain accessor over _eMode, so the containing page or markup can set the mode before
        /// Page_Load reads it.
        /// </summary>
        public Mode eMode
        {
            get { return _eMode; }
            set { _eMode = value; }
        }

        #endregion Properties

        #region Controls
        /// <summary>
        /// Docking manager. InitBody appends the eight declared zones to its DockZones and clears
        /// its containers before adding the generated area content.
        /// </summary>
        protected RadDockingManager RDM;

        protected Anthem.Panel PnlMenuPrincipale;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnFiche;
        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.ImageButton ImgBtnEdit;
        protected Anthem.Image ImgBtnCollapseAll;
        protected Anthem.Image ImgBtnExpandAll;
        protected Anthem.ImageButton ImgBtnValidate;
        protected Anthem.ImageButton ImgBtnCollapse;
        protected Anthem.ImageButton ImgBtnExpand;

        /// <summary>
        /// Header label pairs filled from the call-center head query. In the new-record branch
        /// several pairs are hidden and the status pair is turned red.
        /// </summary>
        protected Anthem.Panel PnlMobileHeader;
        protected Anthem.Label LblFixedProject;
        protected Anthem.Label LblDataFixedProject;
        protected Anthem.Label LblHospitalDate;
        protected Anthem.Label LblDataHospitalDate;
        protected Anthem.Label LblEducator;
        protected Anthem.Label LblDataEducator;
        protected Anthem.Label LblMedicalStruct;
        protected Anthem.Label LblDataMedicalStruct;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblDataStatus;
        protected Anthem.Label LblAdesionDate;
        protected Anthem.Label LblDataAdesionDate;
        protected Anthem.Label LblCoordinateur;
        protected Anthem.Label LblDataCoordinateur;
        protected Anthem.Label LblArea;
        protected Anthem.Label LblDataArea;
        protected Anthem.Label LblConsentement;
        /// <summary>
        /// Declared as a label and not a checkbox; Page_Load writes the TYP_Valeur column text into
        /// it.
        /// </summary>
        protected Anthem.Label ChkConsentement;
        protected Anthem.Label LblDoctor;
        protected Anthem.Label LblDataDoctor;

        /// <summary>
        /// Fixed header holding the form selector, patient identity, form status, visit type, and
        /// the planned and actual date labels.
        /// </summary>
        protected Anthem.Panel PnlFixedHeader;
        protected Anthem.Label LblQcm;
        /// <summary>
        /// Its selected value becomes the whole query string of the redirect in
        /// DrpQcm_SelectedIndexChanged.
        /// </summary>
        protected Anthem.DropDownList DrpQcm;
        protected Anthem.ImageButton ImgBtnFirstForm;
        protected Anthem.ImageButton ImgBtnCurrentForm;
        protected Anthem.Label LblPatient;
        protected Anthem.Label LblDataFixedPatientCode;
        protected Anthem.Label LblDataFixedPatientFullName;
        protected Anthem.Label LblFormStatus;
        protected Anthem.Label LblDataFormStatus;
        protected Anthem.Label LblType;
        /// <summary>
        /// Bound in Page_Load to the BLLoadAbords list. Its selected value drives the dates shown,
        /// and also decides whether validation registers the clear script and leaves the page.
        /// </summary>
        protected Anthem.DropDownList DrpType;
        protected Anthem.Label LblDatePrevu;
        protected Anthem.Label LblDataDatePrevu;
        protected Anthem.Label LblDateReel;
        protected Anthem.Label LblDataDateReel;
        protected Anthem.ImageButton ImgBtnDecaler;
        protected Anthem.Label LblQuotasPatient;
        protected Anthem.ImageButton ImgBtnQuotasPatient;
        protected Anthem.ImageButton ImgProject;

        /// <summary>
        /// Eight fixed docking zones. InitBody copies the manager's zones into an array and nests
        /// each generated area in the zone at the same index as the area.
        /// </summary>
        protected RadDockingZone RadDockingZone1;
        protected Anthem.Panel PnlRadDockingZone1;
        protected Anthem.Label LblArea1;
        protected Anthem.Image ImgCollapseExpand1;
        protected RadDockableObject RadDockableObject1;

        protected RadDockingZone RadDockingZone2;
        protected Anthem.Panel PnlRadDockingZone2;
        protected Anthem.Label LblArea2;
        protected Anthem.Image ImgCollapseExpand2;
        protected RadDockableObject RadDockableObject2;

        protected RadDockingZone RadDockingZone3;
        protected Anthem.Panel PnlRadDockingZone3;
        protected Anthem.Label LblArea3;
        protected Anthem.Image ImgCollapseExpand3;
        protected RadDockableObject RadDockableObject3;

        protected RadDockingZone RadDockingZone4;
        protected Anthem.Panel PnlRadDockingZone4;
        protected Anthem.Label LblArea4;
        protected Anthem.Image ImgCollapseExpand4;
        protected RadDockableObject RadDockableObject4;

        protected RadDockingZone RadDockingZone5;
        protected Anthem.Panel PnlRadDockingZone5;
        protected Anthem.Label LblArea5;
        protected Anthem.Image ImgCollapseExpand5;
        protected RadDockableObject RadDockableObject5;

        protected RadDockingZone RadDockingZone6;
        protected Anthem.Panel PnlRadDockingZone6;
        protected Anthem.Label LblArea6;
        protected Anthem.Image ImgCollapseExpand6;
        protected RadDockableObject RadDockableObject6;

        protected RadDockingZone RadDockingZone7;
        protected Anthem.Panel PnlRadDockingZone7;
        protected Anthem.Label LblArea7;
        protected Anthem.Image ImgCollapseExpand7;
        protected RadDockableObject RadDockableObject7;

        protected RadDockingZone RadDockingZone8;
        protected Anthem.Panel PnlRadDockingZone8;
        protected Anthem.Label LblArea8;
        protected Anthem.Image ImgCollapseExpand8;
        protected RadDockableObject RadDockableObject8;

        protected Anthem.Panel PnlDetail;
        #endregion Controls

        #region Load
        /// <summary>
        /// Page_Load
        /// Init User Control
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Sets BACKTOCALLCENTER on every load, postbacks included.
            LastWindowManagement();
            // Must come before the header query, which passes LOGINCODE, and before the
            // edit-button check, which reads the rule codes. It also sets NOSTRUCTURE for the
            // collapse and expand handlers.
            InitGlobalVariables();

            // On the first request in NewTransit mode the applicant becomes the last patient
            // recorded under the selected rule code. Postbacks and other modes keep whatever
            // APPLICANTCODE the session already holds.
            if (!IsPostBack)
            {
                if (_eMode == Mode.NewTransit)
                {
                    Session["APPLICANTCODE"] = INFHelper.BLGetLastPatientCodeByRuleCode((string)Session["SELECTEDRULECODE"]);
                }
            }

            // A null APPLICANTCODE, as left by ImgBtnCurrentForm_OnClick or ImgProject_OnClick
            // when not refilled above, selects the new-record layout in the else branch.
            if ((string)Session["APPLICANTCODE"] != null)
            {
                // All four codes are sent as uniqueidentifier parameters taken straight from the
                // session. Every header value below comes from the first row of the first table.
                DataSet dataSet = INFHelper.ExecSelectProcedure("PROMY_SSP_INF_CallCenterHead", INFHelper.CreateParameter("CallCenterCode", MySQLServices.MySQLServices.MySQLDbType.UniqueIdentifier, Session["CALLCENTERCODE"]),
                                                                                                INFHelper.CreateParameter("DrugProgramCode", MySQLServices.MySQLServices.MySQLDbType.UniqueIdentifier, Session["DRUGPROGRAMCODE"]),
                                                                                                INFHelper.CreateParameter("PatientCode", MySQLServices.MySQLServices.MySQLDbType.UniqueIdentifier, Session["APPLICANTCODE"]),
                                                                                                INFHelper.CreateParameter("PracticianCode", MySQLServices.MySQLServices.MySQLDbType.UniqueIdentifier, Session["LOGINCODE"]));


                if (dataSet != null)
                {
                    // With zero rows or a null result nothing is filled and bNewTransit is not
                    // assigned. Only a found row marks the record as existing.
                    if (dataSet.Tables[0].Rows.Count > 0)
                    {
                        bNewTransit = false;
                        // Resets XMLDATA to the catalog constant first, so that
                        // BLLoadPatientDetailData can then replace it with the stored XML.
                        EmptyCatalog();

                        LblDataFixedProject.Text = dataSet.Tables[0].Rows[0]["DrugProgramName"].ToString();
                        LblDataHospitalDate.Text = dataSet.Tables[0].Rows[0]["HospitalizedDate"].ToString();
                        LblDataEducator.Text = dataSet.Tables[0].Rows[0]["Educator"].ToString();
                        LblDataMedicalStruct.Text = dataSet.Tables[0].Rows[0]["AssociatedInst"].ToString();
                        LblDataStatus.Text = dataSet.Tables[0].Rows[0]["StatusCode"].ToString();
                        LblDataAdesionDate.Text = dataSet.Tables[0].Rows[0]["Adhesion"].ToString();
                        // The coordinator is shown as last name then first name, while the doctor
                        // below is shown as first name then last name.
                        LblDataCoordinateur.Text = dataSet.Tables[0].Rows[0]["NameCoordinateur"].ToString() + " " + dataSet.Tables[0].Rows[0]["FirstNameCoordinateur"].ToString();
                        LblDataArea.Text = dataSet.Tables[0].Rows[0]["Area"].ToString();
                        LblDataDoctor.Text = dataSet.Tables[0].Rows[0]["Firstname_Doctor"].ToString() + " " + dataSet.Tables[0].Rows[0]["Name_Doctor"].ToString();

                        // Replaces the session call-center code with the one from the row. The
                        // non-empty check below and later saves use this replaced value.
                        Session["CALLCENTERCODE"] = dataSet.Tables[0].Rows[0]["CallCenterCode"].ToString();

                        string Project = dataSet.Tables[0].Rows[0]["DrugProgramName"].ToString();
                        // Any file whose name contains the program name matches, with any
                        // extension, and the first name GetFiles returns is used. Unlike the
                        // new-record branch, nothing is hidden or recoloured when no logo matches.
                        if (INFHelper.BLIsImgExist("PROJECTLOGOS", "*" + Project + "*" + ".*"))
                        {
                            DirectoryInfo LogosDir = new DirectoryInfo(Server.MapPath(Session["PATHIMG"] + "PROJECTLOGOS/"));
                            FileInfo[] Logos = LogosDir.GetFiles("*" + Project + "*.*");
                            ImgProject.ImageUrl = "~/" + Session["PATHIMG"] + "PROJECTLOGOS/" + Logos[0].Name;
                        }

                        ChkConsentement.Text = dataSet.Tables[0].Rows[0]["TYP_Valeur"].ToString();
                        Session["CONSENTCODE"] = dataSet.Tables[0].Rows[0]["TYP_Consentement"].ToString();
                        if (!string.IsNullOrEmpty((string)Session["CALLCENTERCODE"]))
                        {
                            // Loads the visit status, status images, stored XML and differential
                            // counters into session and labels. The XML step later in Page_Load
                            // depends on these values.
                            BLLoadPatientDetailData();
                            
                            DataSet ds = INFHelper.BLLoadAbords();
                            if (ds != null)
                            {
                                DrpType.DataSource = ds;
                                DrpType.DataTextField = "TextTranslated";
                                DrpType.DataValueField = "RID_Code";
                                DrpType.DataBind();

                                // DrpQcm_SelectedIndexChanged sets NEWCALLCENTERVIEW before it
                                // redirects. On the next load the dates are recomputed once for
                                // the first bound type and the flag is cleared. The cast requires
                                // the key to hold a bool.
                                if ((bool)Session["NEWCALLCENTERVIEW"] == true)
                                {
                                    // Runs the selection handler directly, so the planned and
                                    // actual dates follow the type that binding selected.
                                    DrpType_SelectedIndexChanged(sender, e);
                                    // Writes today's date as dd/MM/yyyy into LblDatePrevu,
                                    // overwriting whatever the handler call just put there.
                                    DateTime dt = DateTime.Today;
                                    LblDatePrevu.Text = dt.ToString("dd/MM/yyyy");
                                    Session["NEWCALLCENTERVIEW"] = false;
                            }
                        }
                        }
                    }
                }
            }
            else
            {
                // New-record layout. The header shows only the program label for the selected rule
                // code; fields without data are hidden and some labels are turned red.
                bNewTransit = true;
                EmptyCatalog();
                LblDataFixedProject.Text = INFHelper.BLGetRuleLabelByCode((string)Session["SELECTEDRULECODE"]);
                // Here only .jpg logos match. With no match the logo is hidden and both project
                // labels turn red.
                if (INFHelper.BLIsImgExist("PROJECTLOGOS", "*" + LblDataFixedProject.Text + "*" + ".jpg"))
                {
                    DirectoryInfo LogosDir = new DirectoryInfo(Server.MapPath(Session["PATHIMG"] + "PROJECTLOGOS/"));
                    FileInfo[] Logos = LogosDir.GetFiles("*" + LblDataFixedProject.Text + "*.jpg");
                    ImgProject.ImageUrl = "~/" + Session["PATHIMG"] + "PROJECTLOGOS/" + Logos[0].Name;
                }
                else
                {
                    ImgProject.Visible = false;
                    LblFixedProject.ForeColor = System.Drawing.Color.Red;
                    LblDataFixedProject.ForeColor = System.Drawing.Color.Red;
                }
                LblHospitalDate.Visible = false;
                LblDataHospitalDate.Visible = false;
                LblEducator.Visible = false;
                LblDataEducator.Visible = false;
                LblMedicalStruct.Visible = false;
                LblDataMedicalStruct.Visible = false;
                LblStatus.ForeColor = System.Drawing.Color.Red;
                LblDataStatus.ForeColor = System.Drawing.Color.Red;

                LblAdesionDate.Visible = false;
                LblDataAdesionDate.Visible = false;
                LblCoordinateur.Visible = false;
                LblDataCoordinateur.Visible = false;
                LblArea.Visible = false;
                LblDataArea.Visible = false;
                // For the CYDETIA_CODE rule the consent pair is hidden and the doctor pair stays
                // visible. For any other rule the consent label turns red and the doctor pair is
                // hidden.
                if ((string)Session["SELECTEDRULECODE"] == Constant.CYDETIA_CODE)
                {
                    LblConsentement.Visible = false;
                    ChkConsentement.Visible = false;
                }
                else
                {
                    LblConsentement.ForeColor = System.Drawing.Color.Red;
                    LblDoctor.Visible = false;
                    LblDataDoctor.Visible = false;
                }
            }

            // The body is built only when XMLDATA holds non-empty text. After the branches above,
            // that text is the catalog constant, the stored XML from BLLoadPatientDetailData, or
            // whatever an earlier request left in session.
            if (Session["XMLDATA"] != null)
            {
                if (Session["XMLDATA"].ToString() != "")
                {
                    
                    // XMLDATA2 is chosen when DIFFERENTIALSPURCHASE is exactly DIFFERENTIALSALERT
                    // + 1, the same case in which BLLoadPatientDetailData stores it. For example,
                    // purchase 3 with alert 2 parses XMLDATA2, while purchase 2 with alert 2
                    // parses XMLDATA. Both keys must hold ints for the casts.
                    if ((int)Session["DIFFERENTIALSPURCHASE"] == (int)Session["DIFFERENTIALSALERT"] + 1)
                    {
                        _xmlData = XmlDataContext.Parse((string)Session["XMLDATA2"]);
                    }
                    else
                    {
                        _xmlData = XmlDataContext.Parse((string)Session["XMLDATA"]);
                    }
                    // A document without a root builds the area lists from the database, and one
                    // with a root rebuilds them from its area nodes. Either way _ilstAreaNode is
                    // filled before InitBody walks it.
                    if (_xmlData.Root == null)
                    {
                        InitData();
                    }
                    else
                    {
                        XmlDataDecodePage();
                    }
                    InitBody();
                }
            }

            // Visibility Commands
            if (_eMode == Mode.Play)
            {
                // The collapse-all and expand-all images are shown only in Play mode and hidden in
                // every other mode.
                ImgBtnCollapseAll.Visible = true;
                ImgBtnExpandAll.Visible = true;
            }
            else
            {
                ImgBtnCollapseAll.Visible = false;
                ImgBtnExpandAll.Visible = false;
            }
            // Editing is hidden when catalog management is on or either no-structure rule is
            // selected. Otherwise it is shown only when bReadPatientGrid is false.
            if (((bool)Session["GESTIONCATALOG"] == true)||
               ((string)Session["SELECTEDRULECODE"] == Constant.PROMY_NO_STRUCTURE_RULE_CODE) ||
               ((string)Session["SELECTEDRULECODE"] == Constant.AAC_NO_STRUCTURE_RULE_CODE))
            {
                ImgBtnEdit.Visible = false;                
            }
            else
            {
                ImgBtnEdit.Visible = !bReadPatientGrid;                                
            }            
        }
        #endregion Load
        #region BuildContent
        /// <summary>
        /// InitData
        /// </summary>
        private void InitData()
        {
            // Each area row becomes one list: its rubric property lists first, then the area's own
            // property list as the last item. InitBody relies on this order when it reads the last
            // item for the zone title.
            dtsAreaData = INFHelper.BLSelectAreaList();
            if (dtsAreaData != null)
            {
                // Type of Transit : Account Number
                string Transit = ((string)Session["SELECTEDRULECODE"] == Constant.CYDETIA_CODE ? "PATIENT" : "BOXCODE");

                // Transit is passed as the third argument of the area and rubric code nodes. It is
                // PATIENT for the CYDETIA_CODE rule and BOXCODE otherwise.
                foreach (DataRow dtrAreaData in dtsAreaData.Tables[0].Rows)
                {
                    // Area properties are added in this order: code from column 0, rights from
                    // BOOL_READVALUE, current flag from BOOL_VALUE, then the localized label node.
                    IList<XmlDataNode> ilstAreaProperty = new List<XmlDataNode>();

                    ((List<XmlDataNode>)ilstAreaProperty).Add(new XmlDataNode(Constant.CST_PROP_AREACODE, dtrAreaData.ItemArray[0].ToString(), Transit));
                    ((List<XmlDataNode>)ilstAreaProperty).Add(new XmlDataNode(Constant.CST_PROP_AREARIGHT, ((string)Session["BOOL_READVALUE"]), null));
                    ((List<XmlDataNode>)ilstAreaProperty).Add(new XmlDataNode(Constant.CST_PROP_AREACURRENT, ((string)Session["BOOL_VALUE"]), null));

                    // The label column is chosen by culture as 1 + GET_CULTURE, so GET_CULTURE 0
                    // reads column 1 and GET_CULTURE 1 reads column 2.
                    IList<XmlDataNode> ilstAreaLabelEn = new List<XmlDataNode>();
                    ((List<XmlDataNode>)ilstAreaLabelEn).Add(new XmlDataNode(Constant.CST_NODE_TITLE, dtrAreaData.ItemArray[1 + (int)Session["GET_CULTURE"]].ToString(), null));
                    ((List<XmlDataNode>)ilstAreaProperty).Add(new XmlDataNode(Constant.CST_NODE_AREALABELEN, null, null, ilstAreaLabelEn));

                    IList<IList<XmlDataNode>> ilstAreaRubricList = new List<IList<XmlDataNode>>();

                    // Rubric rows give the code in column 0, the status in column 7 and the
                    // orientation in column 8. The status and orientation are normalized to
                    // integer text through Convert.ToInt32, and the label uses the same culture
                    // offset as the area.
                    DataSet dtsRubricData = INFHelper.BLRubricByAreaList(dtrAreaData.ItemArray[0].ToString());
                    if (dtsRubricData != null)
                    {
                        // An area whose rubric query returns no rows or null still gets one empty
                        // rubric list ahead of its property list.
                        if (dtsRubricData.Tables[0].Rows.Count > 0)
                        {
                            foreach (DataRow dtrRubricData in dtsRubricData.Tables[0].Rows)
                            {
                                IList<XmlDataNode> ilstRubricProperty = new List<XmlDataNode>();
                                ((List<XmlDataNode>)ilstRubricProperty).Add(new XmlDataNode(Constant.CST_PROP_RUBRICCODE, dtrRubricData.ItemArray[0].ToString(), Transit));
                                ((List<XmlDataNode>)ilstRubricProperty).Add(new XmlDataNode(Constant.CST_PROP_RUBRICSTATUS, Convert.ToInt32(dtrRubricData.ItemArray[7]).ToString(), (string)Session["BOOL_VALUE"]));
                                ((List<XmlDataNode>)ilstRubricProperty).Add(new XmlDataNode(Constant.CST_PROP_RUBRICORIENTATION, Convert.ToInt32(dtrRubricData.ItemArray[8]).ToString(), null));

                                IList<XmlDataNode> ilstRubricLabelEn = new List<XmlDataNode>();
                                ((List<XmlDataNode>)ilstRubricLabelEn).Add(new XmlDataNode(Constant.CST_NODE_TITLE, dtrRubricData.ItemArray[1 + (int)Session["GET_CULTURE"]].ToString()));
                                ((List<XmlDataNode>)ilstRubricProperty).Add(new XmlDataNode(Constant.CST_NODE_RUBRICLABELEN, null, null, ilstRubricLabelEn));

                                ((List<IList<XmlDataNode>>)ilstAreaRubricList).Add(new List<XmlDataNode>(ilstRubricProperty));
                            }
                        }
                        else
                        {
                            IList<XmlDataNode> ilstRubric = new List<XmlDataNode>();
                            ((List<IList<XmlDataNode>>)ilstAreaRubricList).Add(new List<XmlDataNode>(ilstRubric));
                        }
                    }
                    else
                    {
                        IList<XmlDataNode> ilstRubric = new List<XmlDataNode>();
                        ((List<IList<XmlDataNode>>)ilstAreaRubricList).Add(new List<XmlDataNode>(ilstRubric));
                    }
                    ((List<IList<XmlDataNode>>)ilstAreaRubricList).Add(new List<XmlDataNode>(ilstAreaProperty));
                    // The shared list is appended to and not cleared here, so each call adds one
                    // entry per area row.
                    _ilstAreaNode.Add(ilstAreaRubricList);
                }
            }
        }

        /// <summary>
        /// XmlDataDecodePage
        /// </summary>
        protected void XmlDataDecodePage()
        { 
            // Builds the same per-area layout as InitData, but from the AREALIST children of the
            // parsed document rather than the database. The code, rights, current flag and first
            // attribute of each area node serve as code, rights, current flag and label.
            int iCount = _xmlData.Root.Nodes[Constant.CST_NODE_AREALIST].Nodes.Count;
            for (int iIndex = 0; iIndex < iCount; iIndex++)
            {
                IList<IList<XmlDataNode>> ilstAreaRubricList = null;
                ilstAreaRubricList = new List<IList<XmlDataNode>>();
            
                IList<XmlDataNode> ilstAreaProperty = new List<XmlDataNode>();

                XmlDataNode area = _xmlData.Root.Nodes[Constant.CST_NODE_AREALIST][iIndex];

                // Called with a null list, so it walks the area's first child subtree and collects
                // nothing.
                XmlDataBuildStructure(area, null);
                ((List<XmlDataNode>)ilstAreaProperty).Add(new XmlDataNode(Constant.CST_PROP_AREACODE, area.PropValue, null));
                ((List<XmlDataNode>)ilstAreaProperty).Add(new XmlDataNode(Constant.CST_PROP_AREARIGHT, area.RightsValue, null));
                ((List<XmlDataNode>)ilstAreaProperty).Add(new XmlDataNode(Constant.CST_PROP_AREACURRENT, area.CurrentValue, null));

                IList<XmlDataNode> ilstAreaLabelEn = new List<XmlDataNode>();
                ((List<XmlDataNode>)ilstAreaLabelEn).Add(new XmlDataNode(Constant.CST_NODE_TITLE, area.NodeAttributes[0].Value, null));

                ((List<XmlDataNode>)ilstAreaProperty).Add(new XmlDataNode(Constant.CST_NODE_AREALABELEN, null, null, ilstAreaLabelEn));


                //// RUBRIC /////
                #region rubric
                IList<IList<XmlDataNode>> ilstRubricList = new List<IList<XmlDataNode>>();

                // Rubrics come from the area's second child (index 1), while XmlDataBuildStructure
                // walks the first. If that child is null, the area entry holds only its property
                // list, with no empty rubric placeholder.
                if (area.Nodes[1] != null)
                {
                    if (area.Nodes[1].Nodes.Count > 0)
                    {
                        foreach (XmlDataNode nodeRubric in area.Nodes[1])
                        {
                            IList<XmlDataNode> ilstRubricProperty = new List<XmlDataNode>();
                            ((List<XmlDataNode>)ilstRubricProperty).Add(new XmlDataNode(Constant.CST_PROP_RUBRICCODE, nodeRubric.PropValue, null));
                            ((List<XmlDataNode>)ilstRubricProperty).Add(new XmlDataNode(Constant.CST_PROP_RUBRICSTATUS, nodeRubric.CurrentValue, nodeRubric.RightsValue));
                            ((List<XmlDataNode>)ilstRubricProperty).Add(new XmlDataNode(Constant.CST_PROP_RUBRICORIENTATION, nodeRubric.ActionValue, null));                        

                            IList<XmlDataNode> ilstRubricLabelEn = new List<XmlDataNode>();
                            ((List<XmlDataNode>)ilstRubricLabelEn).Add(new XmlDataNode(Constant.CST_NODE_TITLE, nodeRubric.NodeAttributes[0].Value));
                            ((List<XmlDataNode>)ilstRubricProperty).Add(new XmlDataNode(Constant.CST_NODE_RUBRICLABELEN, null, null, ilstRubricLabelEn));

                            // An action value equal to BOOL_NO_VALUE walks the rubric without
                            // collecting. Otherwise the non-hidden leaf properties are gathered
                            // into a local field list. The same property list is added in both
                            // cases.
                            if (nodeRubric.ActionValue == ((string)Session["BOOL_NO_VALUE"]))
                            {
                                XmlDataBuildStructure(nodeRubric, null);
                                ((List<IList<XmlDataNode>>)ilstRubricList).Add(new List<XmlDataNode>(ilstRubricProperty));
                            }
                            else
                            {
                                IList<IList<XmlDataNode>> ilstFieldList = new List<IList<XmlDataNode>>();
                                XmlDataBuildStructure(nodeRubric,ilstFieldList);

                                ((List<IList<XmlDataNode>>)ilstRubricList).Add(new List<XmlDataNode>(ilstRubricProperty));
                            }
                        }
                    }
                    else
                    {
                        IList<XmlDataNode> ilstRubric = new List<XmlDataNode>();
                        ((List<IList<XmlDataNode>>)ilstRubricList).Add(new List<XmlDataNode>(ilstRubric));
                    }
                }

                #endregion rubric
                //// RECUP LISTE RUBRIC /////
                ((List<IList<XmlDataNode>>)ilstAreaRubricList).AddRange(ilstRubricList);

                ((List<IList<XmlDataNode>>)ilstAreaRubricList).Add(new List<XmlDataNode>(ilstAreaProperty));
                
                _ilstAreaNode.Add(ilstAreaRubricList);
            }
           
            // After all areas, an ARCHAREA node with a single EMPTY child is appended to the
            // document root.
            IList<XmlDataNode> ilstEmpty = new List<XmlDataNode>();
            ilstEmpty.Add(new XmlDataNode(Constant.CST_NODE_EMPTY));
            _xmlData.Root.Nodes.Add(Constant.CST_NODE_ARCHAREA, null, null, new List<XmlDataNode>(ilstEmpty));
        }

        /// <summary>
        /// InitBody
        /// </summary>
        protected void InitBody()
        {            
            // Appends the eight declared zones and copies the manager's zones into an array, so
            // that areas can be placed by their index.
            RDM.DockZones.AddRange(new[] { RadDockingZone1, RadDockingZone2, RadDockingZone3, RadDockingZone4, RadDockingZone5, RadDockingZone6, RadDockingZone7, RadDockingZone8 }); 
            RadDockingZone[] RDMZones = new RadDockingZone[RDM.DockZones.Count];
            RDM.DockZones.CopyTo(RDMZones, 0);

            // When bReadPatientGrid is set, the docking manager is hidden, LblReadPatientGrid is
            // shown, and no area content is built.
            if (bReadPatientGrid)
            {
                RDM.Visible = false;

                LblReadPatientGrid.Visible = true;
            }
            else
            {
                RDM.Visible = true;

                // Containers are cleared before the generated areas are added, so the area content
                // is rebuilt on every load that reaches this point.
                RDM.ClearContainers();

                int iAreaZone = 0;
                int iRubricZone = 0;

                foreach (IList<IList<XmlDataNode>> ilstAreaNode in _ilstAreaNode)
                {
                    // The last item of each area entry is its property list and the items before
                    // it are rubric lists. iRubricList is therefore both the index of the
                    // properties and the rubric count; for example, 3 rubrics give Count 4 and
                    // index 3.
                    int iRubricList = ilstAreaNode.Count - 1;

                    // The parsed document's node at the same area position supplies the current
                    // and rights flags tested below.
                    XmlDataNode nodePropertyArea = _xmlData.Root.Nodes[Constant.CST_NODE_AREALIST][iAreaZone];

                    // An area is built only when its current flag or its rights flag equals
                    // BOOL_VALUE. iAreaZone advances even for skipped areas, so control IDs, zone
                    // slots and XML lookups stay tied to the area's position.
                    if ((nodePropertyArea.CurrentValue == ((string)Session["BOOL_VALUE"]))
                        || (nodePropertyArea.RightsValue == ((string)Session["BOOL_VALUE"])))
                    {
                        // Each generated control ID is a fixed prefix followed by the area index,
                        // so IDs stay distinct per area. For example, area 2 gets CST_RDOID
                        // followed by "2".
                        RadDockableObject RDO = new RadDockableObject();
                        RDO.ID = Constant.CST_RDOID + iAreaZone.ToString();
                        RDO.Width = Constant.CST_ZONE_WIDTH;
                        RDO.Height = Constant.CST_RUBRIC_MIN_HEIGHT;
                        // Drag end and drop on the client call the GetObjectInfo and SetObjectPos
                        // script functions with the object's client id.
                        RDO.OnClientDragEnd = "GetObjectInfo(this.id)";
                        RDO.OnClientDrop = "SetObjectPos(this.id)";

                        // Expand and Collapse commands are registered on the dockable object but
                        // left disabled.
                        RDO.Commands.Add(new RadDockableObjectCommand { Name = "Expand", ToolTip = "Expand", Enabled = false });
                        RDO.Commands.Add(new RadDockableObjectCommand { Name = "Collapse", ToolTip = "Collapse", Enabled = false });

                        Panel PnlRDO = new Panel();
                        PnlRDO.ID = Constant.CST_PNLRDOID + iAreaZone.ToString();

                        RadDockingZone RDZ = new RadDockingZone();
                        RDZ.ID = Constant.CST_RDZID + iAreaZone.ToString();
                        RDZ.Width = Constant.CST_ZONE_WIDTH;

                        // The title bar is a one-row table. The left cell holds the area label;
                        // the right cell, as wide as the zone minus the label cell, holds the
                        // collapse/expand image.
                        Panel PnlTitle = new Panel();
                        PnlTitle.ID = Constant.CST_PNLTITLEID + iAreaZone.ToString();
                        PnlTitle.Width = Constant.CST_ZONE_WIDTH;
                        PnlTitle.Height = Constant.CST_TITLE_HEIGHT;
                        PnlTitle.CssClass = "ExtendRadDockableObjectTitle";
                        PnlTitle.HorizontalAlign = HorizontalAlign.Right;

                        Label LblZone = new Label();
                        LblZone.ID = Constant.CST_LBLZONEID + iAreaZone.ToString();
                        LblZone.Text = ilstAreaNode[iRubricList][0].PropValue;
                        LblZone.ForeColor = System.Drawing.Color.White;
                        LblZone.Font.Name = "verdana";
                        LblZone.Font.Bold = true;
                        LblZone.Font.Size = Constant.FNTSIZE_POLICE_ZONE;
                        LblZone.Font.Underline = true;

                        Image ImgCollapseExpand = new Image();
                        ImgCollapseExpand.ID = Constant.CST_IMGCOLLAPSEEXPANDID + iAreaZone.ToString();
                        ImgCollapseExpand.SkinID = "ImgCollapseExpand";
                        ImgCollapseExpand.Height = Constant.CST_TITLE_HEIGHT;

                            Table TitleLayout;
                            TableRow TheRowTitleLayout;
                            TableCell LblCell;
                            TableCell ImgCell;

                            TitleLayout = new Table();

                            TitleLayout.Width = Constant.CST_TITLE_WIDTH;
                            TitleLayout.BorderWidth = Unit.Pixel(0);
                            TitleLayout.CellSpacing = 0;
                            TitleLayout.CellPadding = 0;

                            TheRowTitleLayout = new TableRow();

                            LblCell = new TableCell();
                            LblCell.Controls.Add(LblZone);

                            LblCell.Height = Constant.CST_TITLE_HEIGHT;
                            LblCell.Width = Constant.CST_TITLE_CELL_WIDTH;
                            LblCell.HorizontalAlign = HorizontalAlign.Left;
                            LblCell.VerticalAlign = VerticalAlign.Middle;

                            ImgCell = new TableCell();
                            ImgCell.Controls.Add(ImgCollapseExpand);

                            ImgCell.Height = Constant.CST_TITLE_HEIGHT;
                            ImgCell.Width = Constant.CST_ZONE_WIDTH - Constant.CST_TITLE_CELL_WIDTH;
                            ImgCell.HorizontalAlign = HorizontalAlign.Right;
                            ImgCell.VerticalAlign = VerticalAlign.Middle;

                            TheRowTitleLayout.Cells.Add(LblCell);
                            TheRowTitleLayout.Cells.Add(ImgCell);                          

                        TitleLayout.Rows.Add(TheRowTitleLayout);
                        PnlTitle.Controls.Add(TitleLayout);

                        // Each area body is a freshly loaded Area.ascx placed in the dockable
                        // object's content template.
                        PnlRDO.Controls.Add(LoadControl("Area.ascx"));
                        RDO.ContentTemplateContainer.Controls.Add(PnlRDO);

                        RDZ.Controls.Add(PnlTitle);
                        RDZ.Controls.Add(RDO);

                        // The generated zone is nested in the fixed zone at the same index as the
                        // area.
                        RDMZones[iAreaZone].Controls.Add(RDZ);
                        
                        // Only Play and Custom modes record rubric positions. Each visible rubric
                        // goes to PtrCBControls when its action value equals BOOL_NO_VALUE, and to
                        // PtrCBArchControls otherwise, keyed by area and rubric index.
                        if (_eMode == Mode.Play || _eMode == Mode.Custom)
                        {
                            for (int iRubricNode = 0; iRubricNode < iRubricList; iRubricNode++)
                            {
                                // The rubric node is found in the document by area index, then
                                // RUBRICLIST, then rubric index.
                                XmlDataNode nodePropertyRubric = _xmlData.Root.Nodes[Constant.CST_NODE_AREALIST][iAreaZone][Constant.CST_NODE_RUBRICLIST][iRubricNode];

                                if ((nodePropertyRubric.CurrentValue == ((string)Session["BOOL_VALUE"]))
                                    || (nodePropertyRubric.RightsValue == ((string)Session["BOOL_VALUE"])))
                                {
                                    if (nodePropertyRubric.ActionValue == ((string)Session["BOOL_NO_VALUE"]))
                                    {
                                        PtrCBControls.SetValue(iAreaZone, iRubricNode);
                                    }
                                    else
                                    {
                                        PtrCBArchControls.SetValue(iAreaZone, iRubricNode);
                                    }
                                }
                            }
                        }
                    }
                    // Runs for every area, shown or skipped, keeping the index aligned with the
                    // area's position.
                    iAreaZone++;
                    iRubricZone = 0;
                }
            }
        }
        #endregion BuildContent

        #region Click
        /// <summary>
        /// In NewTransit and Play modes this calls CollapseUnCollapse(position, 0, false) for
        /// positions 0 up to PtrCBControls.GetLength(), then once more for the current item
        /// position. NOSTRUCTURE chooses PtrStructureTable or PtrZoneTable. In other modes it does
        /// nothing.
        /// </summary>
        protected void ImgBtnCollapse_Click(object sender, EventArgs e)
        {
            if (_eMode == Mode.NewTransit || _eMode == Mode.Play)
            {
                for (int iPosition = 0; iPosition < PtrCBControls.GetLength(); iPosition++)
                {
                    if (Session["NOSTRUCTURE"] == "1")
                    {
                        PtrStructureTable.CollapseUnCollapse(iPosition, 0, false);
                    }
                    else
                    {
                    PtrZoneTable.CollapseUnCollapse(iPosition, 0, false);
                }
            }

                if (Session["NOSTRUCTURE"] == "1")
                {
                    PtrStructureTable.CollapseUnCollapse(PtrStructureTable.GetItemPosition(), 0, false);
                }
                else
                {
                PtrZoneTable.CollapseUnCollapse(PtrZoneTable.GetItemPosition(), 0, false);
            }
            }
        }

        /// <summary>
        /// Uses the same mode test, table choice, loop and arguments, including false, as
        /// ImgBtnCollapse_Click.
        /// </summary>
        protected void ImgBtnExpand_Click(object sender, EventArgs e)
        {
            if (_eMode == Mode.NewTransit || _eMode == Mode.Play)
            {
                for (int iPosition = 0; iPosition < PtrCBControls.GetLength(); iPosition++)
                {
                    if (Session["NOSTRUCTURE"] == "1")
                    {
                        PtrStructureTable.CollapseUnCollapse(iPosition, 0, false);
                    }
                    else
                    {
                    PtrZoneTable.CollapseUnCollapse(iPosition, 0, false);
                }
            }

                if (Session["NOSTRUCTURE"] == "1")
                {
                    PtrStructureTable.CollapseUnCollapse(PtrStructureTable.GetItemPosition(), 0, false);
                }
                else
                {
                PtrZoneTable.CollapseUnCollapse(PtrZoneTable.GetItemPosition(), 0, false);
            }
        }
        }

        /// <summary>
        /// Inserts the record when bNewTransit is set and updates it otherwise, passing the current
        /// XMLDATA text, which must be non-null. Only when the selected type differs from the
        /// literal OE~D00010 does it register the clear-all script, write a trace and go to
        /// ListTransit.aspx; for that literal the page stays.
        /// </summary>
        protected void ImgBtnValidate_Click(object sender, EventArgs e)
        {
            if (bNewTransit)
            {
                INFHelper.BLInsertPatient((string)Session["SELECTEDRULECODE"], (string)Session["LOGINCODE"],(string)Session["CALLCENTERCODE"], Session["XMLDATA"].ToString());
            }
            else
            {
                INFHelper.BLUpdatePatient((string)Session["SELECTEDRULECODE"], (string)Session["LOGINCODE"], (string)Session["CALLCENTERCODE"], Session["XMLDATA"].ToString());
            }
            if (DrpType.SelectedValue != "OE~D00010")
            {
                ScriptManager.RegisterStartupScript(Page, Page.GetType(), Constant.CST_JSFS_EXEC, Constant.CST_JSFS_CLEAR_ALL, true);

            // The trace call passes code 4 and the culture index as its integer arguments.
            INFHelper.BLAddTrace((string)Session["LOGINCODE"], "", "", new int[] { 4, Convert.ToInt32(Session["GET_CULTURE"]) });
            Response.Redirect("ListTransit.aspx");
        }
        }

        /// <summary>
        /// Goes to ReferenceIndex.aspx when ACCESSCATALOG is true and back to this view otherwise.
        /// ACCESSCATALOG must hold a bool for the cast.
        /// </summary>
        protected void Editing_Click(object sender, EventArgs e)
        {            
            _eMode = Mode.Play;
            if ((bool)Session["ACCESSCATALOG"] == true)
            {
                Response.Redirect("ReferenceIndex.aspx");
            }
            else
            {
                Response.Redirect("CallCenterView.aspx");        
            }        
        }        

        /// <summary>
        /// Reloads the view with the session codes unchanged.
        /// </summary>
        protected void ImgBtnFirstForm_OnClick(Object sender, EventArgs e)
        {
            Response.Redirect("CallCenterView.aspx");
        }

        /// <summary>
        /// Clears APPLICANTCODE before reloading. The next load refills it from the last patient
        /// code when the mode is NewTransit, and otherwise takes the new-record branch.
        /// </summary>
        protected void ImgBtnCurrentForm_OnClick(Object sender, EventArgs e)
        {
            Session["APPLICANTCODE"] = null;
            Response.Redirect("CallCenterView.aspx");
        }

        /// <summary>
        /// Sets BACKTOCALLCENTER, which LastWindowManagement also sets on every load, and returns
        /// to the transit list.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, EventArgs e)
        {
            Session["BACKTOCALLCENTER"] = true;
            Response.Redirect("ListTransit.aspx");
        }

        /// <summary>
        /// Both branches clear the applicant and call-center codes and reload; only an existing
        /// record also clears DRUGPROGRAMCODE.
        /// </summary>
        protected void ImgProject_OnClick(Object sender, EventArgs e)
        {
            if (bNewTransit)
            {
                _eMode = Mode.NewTransit;

                this.Context.Session["APPLICANTCODE"] = null;
                this.Context.Session["CALLCENTERCODE"] = null;
                Response.Redirect("CallCenterView.aspx");
            }
            else
            {
                this.Context.Session["APPLICANTCODE"] = null;
                this.Context.Session["CALLCENTERCODE"] = null;
                this.Context.Session["DRUGPROGRAMCODE"] = null;
                Response.Redirect("CallCenterView.aspx");
            }
        }

        /// <summary>
        /// Passes the selected type, the actual date, the planned date from LblDatePrevu, and the
        /// patient code to the modal page through session. Every "- " is removed from the code, so
        /// "- 123" becomes "123". The modal page receives its settings as comma-separated query
        /// text.
        /// </summary>
        protected void ImgBtnDecaler_OnClick(Object sender, EventArgs e)
        {
            this.Context.Session["DECALAGE"] = DrpType.SelectedValue;
            this.Context.Session["DATEREEL"] = LblDataDateReel.Text;
            this.Context.Session["DATEPREVU"] = LblDatePrevu.Text;
            this.Context.Session["BOXCODE"] = LblDataFixedPatientCode.Text.Replace("- ", "");
            Response.Redirect("ModalMode.aspx?,790,640,FiltreFormRefresh");
        }

        /// <summary>
        /// Stores the patient code, with every "- " removed, for the quotas modal page, which
        /// receives its settings as comma-separated query text.
        /// </summary>
        protected void ImgBtnQuotasPatient_Click(object sender, EventArgs e)
        {
            this.Context.Session["QUOTASPATIENT"] = LblDataFixedPatientCode.Text.Replace("- ", "");
            Response.Redirect("ModalMode.aspx?,990,425,FiltreFormQuotasPatient");
        }
        
        #endregion Click
        #region Change
        /// <summary>
        /// Sets the flag that makes Page_Load recompute the dates once, then reloads with the
        /// selected value as the whole query string.
        /// </summary>
        protected void DrpQcm_SelectedIndexChanged(Object sender, EventArgs e)
        {
            if (bNewTransit)
            {
                _eMode = Mode.NewTransit;
            }
            else
            {
                _eMode = Mode.Play;
            }            
            Session["NEWCALLCENTERVIEW"] = true;
            Response.Redirect("CallCenterView.aspx?" + DrpQcm.SelectedValue);
        }

        /// <summary>
        /// Fetches dates for the selected type and applicant, so APPLICANTCODE must be non-null.
        /// For the literal OE~D00010 the planned date shows "-" and the result is ignored.
        /// Otherwise no rows empties the planned date, a row sets the planned date from column 1
        /// and the actual date from column 2, and a null result leaves both labels unchanged.
        /// </summary>
        protected void DrpType_SelectedIndexChanged(Object sender, EventArgs e)
        {
                DataSet ds = INFHelper.BLLoadDateByTypeByApplicant(DrpType.SelectedValue, Session["APPLICANTCODE"].ToString());
                if (DrpType.SelectedValue == "OE~D00010")
                {
                    LblDatePrevu.Text = "-";
                }
                else
                {
                    if (ds != null)
                    {
                        if (ds.Tables[0].Rows.Count == 0)
                        {
                            LblDatePrevu.Text = "";
                        }
                        else
                        {
                            LblDatePrevu.Text = ds.Tables[0].Rows[0].ItemArray[1].ToString();
                            LblDataDateReel.Text = ds.Tables[0].Rows[0].ItemArray[2].ToString();
                        }
                    }
                }            
        }
        #endregion Change
        #region Methods
        /// <summary>
        /// XmlDataBuildStructure
        /// </summary>
        protected void XmlDataBuildStructure(XmlDataNode pNode, IList<IList<XmlDataNode>> pStructureDatas)
        {
            // Iterates the children of pNode's first child node. A child that has children of its
            // own is handled the same way recursively. A leaf whose HiddenValue does not convert
            // to true has its ItemProperties added to pStructureDatas, and a null list means nodes
            // are visited but nothing is collected.
            if (pNode.Nodes.Count > 0)
            {
                foreach (XmlDataNode node in pNode.Nodes[0])
                {

                    if (node.Nodes != null && node.Nodes.Count > 0)
                    {   
                        XmlDataBuildStructure(node, pStructureDatas);
                    }
                    else
                    {
                        if (pStructureDatas != null && !Convert.ToBoolean(node.HiddenValue))
                        pStructureDatas.Add(node.ItemProperties);                        
                }
            }
        }
        }

        /// <summary>
        /// BLLoadPatientDetailData
        /// </summary>
        protected void BLLoadPatientDetailData()
        {
            // Both differential counters are reset to 0. If the detail query returns a row, this
            // fills the visit status, stores CONTROLECODE and VISITCODE, picks the status images,
            // and copies the XML and counters into session.
            if (Session["CALLCENTERCODE"] != "")
            {
                    Session["DIFFERENTIALSALERT"] = 0;
                    Session["DIFFERENTIALSPURCHASE"] = 0;
                    DataSet dataSet = INFHelper.BLLoadPatientDetailData();
                    if (dataSet != null)
                    {
                        if (dataSet.Tables[0].Rows.Count > 0)
                        {
                            LblDataFormStatus.Text = dataSet.Tables[0].Rows[0]["Visit"].ToString();
                            Session["CONTROLECODE"] = dataSet.Tables[0].Rows[0]["CONTROLECODE"].ToString();
                            Session["VISITCODE"] = dataSet.Tables[0].Rows[0]["VISITCODE"].ToString();
                            
                            // Empty and "0" both map to 0.gif and each listed code maps to its own
                            // image. An unlisted code leaves the image as it was.
                            switch (dataSet.Tables[0].Rows[0]["Code_Environmental"].ToString())
                            {
                                case "":
                                    img_envp2.ImageUrl = "MODULES/Images/EnvironnementPro/0.gif";
                                    break;

                                case "0":
                                    img_envp2.ImageUrl = "MODULES/Images/EnvironnementPro/0.gif";
                                    break;

                                case "D00003":
                                    img_envp2.ImageUrl = "MODULES/Images/EnvironnementPro/Mess005.gif";
                                    break;

                                case "D00004":
                                    img_envp2.ImageUrl = "MODULES/Images/EnvironnementPro/Mess006.gif";
                                    break;

                                case "D00005":
                                    img_envp2.ImageUrl = "MODULES/Images/EnvironnementPro/Mess007.gif";
                                    break;

                                case "D00006":
                                    img_envp2.ImageUrl = "MODULES/Images/EnvironnementPro/Mess008.gif";
                                    break;

                                case "D00007":
                                    img_envp2.ImageUrl = "MODULES/Images/EnvironnementPro/Mess009.gif";
                                    break;

                                case "D00008":
                                    img_envp2.ImageUrl = "MODULES/Images/EnvironnementPro/Mess010.gif";
                                    break;
                            }

                            // Same mapping rule for the situation image: empty and "0" share
                            // 0.gif, and an unlisted code leaves the image unchanged.
                            switch (dataSet.Tables[0].Rows[0]["Resume_Situation"].ToString())
                            {
                                case "":
                                    img_rs3.ImageUrl = "MODULES/Images/ResumeSituation/0.gif";
                                    break;

                                case "0":
                                    img_rs3.ImageUrl = "MODULES/Images/ResumeSituation/0.gif";
                                    break;

                                case "D00003":
                                    img_rs3.ImageUrl = "MODULES/Images/ResumeSituation/25.gif";
                                    break;

                                case "D00004":
                                    img_rs3.ImageUrl = "MODULES/Images/ResumeSituation/50.gif";
                                    break;

                                case "D00005":
                                    img_rs3.ImageUrl = "MODULES/Images/ResumeSituation/75.gif";
                                    break;
                            }

                            // The reimbursement image is set only for the CYDETIA_CODE rule.
                            // Values "1" and "2" pick distinct images, and empty or "0" pick
                            // 0.gif.
                            if (Session["SELECTEDRULECODE"].ToString() == Constant.CYDETIA_CODE)
                            {
                                switch (dataSet.Tables[0].Rows[0]["Code_Pooling"].ToString())
                                {
                                    case "":
                                        img_remp4.ImageUrl = "MODULES/Images/Remboursement/0.gif";
                                        break;

                                    case "0":
                                        img_remp4.ImageUrl = "MODULES/Images/Remboursement/0.gif";
                                        break;

                                    case "1":
                                        img_remp4.ImageUrl = "MODULES/Images/Remboursement/OUI.gif";
                                        break;

                                    case "2":
                                        img_remp4.ImageUrl = "MODULES/Images/Remboursement/NON.gif";
                                        break;
                                }                                
                            }

                            // Replaces the catalog constant set by EmptyCatalog with the stored
                            // XML column value.
                            Session["XMLDATA"] = dataSet.Tables[0].Rows[0]["XMLDATA"];
                            // The alert counter was just reset to 0, so it ends up equal to
                            // NbDifferentialsAlert; the purchase counter is taken as read.
                            Session["DIFFERENTIALSALERT"] = (int)Session["DIFFERENTIALSALERT"] + Convert.ToInt32(dataSet.Tables[0].Rows[0]["NbDifferentialsAlert"]);
                            Session["DIFFERENTIALSPURCHASE"] = Convert.ToInt32(dataSet.Tables[0].Rows[0]["NbDifferentialsPurchase"]);

                            // XMLDATA2 is stored only when purchase is exactly alert + 1, the same
                            // test Page_Load uses to choose it.
                            if ((int)Session["DIFFERENTIALSPURCHASE"] == (int)Session["DIFFERENTIALSALERT"] + 1)
                            {
                                Session["XMLDATA2"] = dataSet.Tables[0].Rows[0]["XMLDATA2"];
                            }
                            // Shows the current-form button and turns the status red when
                            // NbDifferentials is non-zero, or when purchase is neither -1 nor
                            // equal to alert. For example, with NbDifferentials 0 and alert 2,
                            // purchase 3 shows it, while purchase 2 or -1 does not.
                            if ((Convert.ToInt32(dataSet.Tables[0].Rows[0]["NbDifferentials"]) != 0) || (((int)Session["DIFFERENTIALSPURCHASE"] != -1) && ((int)Session["DIFFERENTIALSPURCHASE"] != (int)Session["DIFFERENTIALSALERT"])))
                            {
                                ImgBtnCurrentForm.Visible = true;
                                LblFormStatus.ForeColor = System.Drawing.Color.Red;
                                LblDataFormStatus.ForeColor = System.Drawing.Color.Red;
                            }
                        }
                    }   
            }
        }

        /// <summary>
        /// LastWindowManagement
        /// Detect the last open window
        /// </summary>
        protected void LastWindowManagement()
        {
            // Only sets BACKTOCALLCENTER to true; Page_Load calls it first on every request.
            Session["BACKTOCALLCENTER"] = true;
        }

        /// <summary>
        /// EmptyCatalog
        /// </summary>
        /// <remarks>
        /// Empty catalog if no structure is selected in the filter
        /// </remarks>
        protected void EmptyCatalog()
        {
            // Puts the catalog constant into XMLDATA, so the XML step in Page_Load has text to
            // parse even when no stored XML was loaded.
            Session["XMLDATA"] = Constant.CST_XMLDATA;
        }

        /// <summary>
        /// InitGlobalVariables
        /// </summary>
        protected void InitGlobalVariables()
        {
            // LOGINCODE is reread from the remember-user cookie on every load, replacing any value
            // already in session.
            Session["LOGINCODE"] = INFHelper.BLReadCookie(Constant.CST_REMEMBER_USERCODE);

            // NOSTRUCTURE becomes "1" for either no-structure rule code and "0" for any other
            // code; the collapse and expand handlers pick their table by it.
            if((string)Session["SELECTEDRULECODE"] == Constant.PROMY_NO_STRUCTURE_RULE_CODE || (string)Session["SELECTEDRULECODE"] == Constant.AAC_NO_STRUCTURE_RULE_CODE)
            {
                Session["NOSTRUCTURE"] = "1";
            }
            else
            {
                Session["NOSTRUCTURE"] = "0";
            }
            
        }
        #endregion Methods

    }
}
