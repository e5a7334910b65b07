/*
 * Code-behind for a popup user control that edits one area of a questionnaire form held in session
 * state: the area's title, role and category, and the ordered questions it contains. On first load
 * it reads the area rank from the query string and fills the lookup lists, the project filter, the
 * area's current questions and the pool of available questions. Later Anthem callbacks move
 * questions between the two list boxes, reorder them and change per-question display settings.
 * Every handler works on the same session-held FormHeader, addressed through AreaIndex. BindData
 * re-renders a one-question preview plus the detail and dependency panels after each change, and
 * saving or clearing the area reloads the window that opened the popup.
 */
#pragma warning disable 1591

using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Modules {
    namespace Projects {
        namespace Controls {
            namespace Questionnaires {
                
                
                /// <summary>
                /// Modules_Projects_Controls_Questionnaires_AreaEdit 的 ASP.NET 源代码AreaEdit
                /// </summary>
                public class Modules_Projects_Controls_Questionnaires_AreaEdit : global::System.Web.UI.UserControl {
                    
                    /// <summary>
                    /// RDM 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Telerik.WebControls.RadDockingManager RDM;
                    
                    /// <summary>
                    /// ImgBtnSave 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ImageButton ImgBtnSave;
                    
                    /// <summary>
                    /// ImgBtnCancel 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ImageButton ImgBtnCancel;
                    
                    /// <summary>
                    /// PnlMenu 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::System.Web.UI.WebControls.Panel PnlMenu;
                    
                    /// <summary>
                    /// LblTitlePavier 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::System.Web.UI.WebControls.Label LblTitlePavier;
                    
                    /// <summary>
                    /// TxtTitlePavier 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.TextBox TxtTitlePavier;
                    
                    /// <summary>
                    /// LblRole 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::System.Web.UI.WebControls.Label LblRole;
                    
                    /// <summary>
                    /// DrpRole 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.DropDownList DrpRole;
                    
                    /// <summary>
                    /// LblCategory 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::System.Web.UI.WebControls.Label LblCategory;
                    
                    /// <summary>
                    /// DrpCategory 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.DropDownList DrpCategory;
                    
                    /// <summary>
                    /// ImgBtnHaut 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ImageButton ImgBtnHaut;
                    
                    /// <summary>
                    /// ImgBtnBas 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ImageButton ImgBtnBas;
                    
                    /// <summary>
                    /// lstQuestion 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ListBox lstQuestion;
                    
                    /// <summary>
                    /// ImgBtnSelectDroite 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ImageButton ImgBtnSelectDroite;
                    
                    /// <summary>
                    /// ImgBtnSelectGauche 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ImageButton ImgBtnSelectGauche;
                    
                    /// <summary>
                    /// TxtFilterQuestion 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::AnthemExtensions.FilterTextBox TxtFilterQuestion;
                    
                    /// <summary>
                    /// ImgBtnFilter 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ImageButton ImgBtnFilter;
                    
                    /// <summary>
                    /// DrpProject 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.DropDownList DrpProject;
                    
                    /// <summary>
                    /// lstAvailabelQuestion 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ListBox lstAvailabelQuestion;
                    
                    /// <summary>
                    /// DrpVisibility 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.DropDownList DrpVisibility;
                    
                    /// <summary>
                    /// DTPDateInvisibility 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Privetec.Web.Controls.DatePicker DTPDateInvisibility;
                    
                    /// <summary>
                    /// PnlDateInvisibility 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.Panel PnlDateInvisibility;
                    
                    /// <summary>
                    /// ImgBtnQuestionVisibilitySave 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.ImageButton ImgBtnQuestionVisibilitySave;
                    
                    /// <summary>
                    /// LblRadDockingZone0 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.Label LblRadDockingZone0;
                    
                    /// <summary>
                    /// RbtTitleVisibility 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.RadioButtonList RbtTitleVisibility;
                    
                    /// <summary>
                    /// RbtOrientation 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.RadioButtonList RbtOrientation;
                    
                    /// <summary>
                    /// RbtReturnToLigne 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.RadioButtonList RbtReturnToLigne;
                    
                    /// <summary>
                    /// ImgCollapseExpand0 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.Image ImgCollapseExpand0;
                    
                    /// <summary>
                    /// PnlRadDockableObject0 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.Panel PnlRadDockableObject0;
                    
                    /// <summary>
                    /// RadDockableObject0 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Telerik.WebControls.RadDockableObject RadDockableObject0;
                    
                    /// <summary>
                    /// RadDockingZone0 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Telerik.WebControls.RadDockingZone RadDockingZone0;
                    
                    /// <summary>
                    /// RbtnViewDetail 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.RadioButtonList RbtnViewDetail;
                    
                    /// <summary>
                    /// ImgCollapseExpand1 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.Image ImgCollapseExpand1;
                    
                    /// <summary>
                    /// PnlRadDockableObject1 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Anthem.Panel PnlRadDockableObject1;
                    
                    /// <summary>
                    /// RadDockableObject1 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Telerik.WebControls.RadDockableObject RadDockableObject1;
                    
                    /// <summary>
                    /// RadDockingZone1 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::Telerik.WebControls.RadDockingZone RadDockingZone1;
                    
                    /// <summary>
                    /// PnlData 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::System.Web.UI.WebControls.Panel PnlData;
                    
                    /// <summary>
                    /// PnlDetail 控件。
                    /// </summary>
                    /// <remarks>
                    /// 自动生成的字段。
                    /// 要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
                    /// </remarks>
                    protected global::System.Web.UI.WebControls.Panel PnlDetail;
                    
                    /// <summary>
                    /// Profile 属性。
                    /// </summary>
                    protected new ProfileCommon Profile {
                        get {
                            // The cast assumes the request's profile is the generated
                            // ProfileCommon type; its Theme and Culture drive the skins, image
                            // paths, resource texts and list contents throughout this control.
                            return ((ProfileCommon)(this.Context.Profile));
                        }
                    }
                    
                    /// <summary>
                    /// ApplicationInstance 属性。
                    /// </summary>
                    protected ASP.global_asax ApplicationInstance {
                        get {
                            return ((ASP.global_asax)(this.Context.ApplicationInstance));
                        }
                    }

                    /// <summary>
                    /// The form being edited lives in session under a fixed key, so it survives
                    /// Anthem callbacks and is shared with anything else in the session that uses
                    /// the same key; the getter creates an empty FormHeader whenever the key is
                    /// empty, so it never returns null.
                    /// </summary>
                    public Objects.Projects.FormHeader Form {
                        get {
                            if (Session["Form"] == null) {
                                Session["Form"] = new Objects.Projects.FormHeader();
                            }
                            return (Objects.Projects.FormHeader)Session["Form"];
                        }
                        set {
                            Session["Form"] = value;
                        }
                    }

                    /// <summary>
                    /// Project and form codes are cached in session by InitializeVariable; a
                    /// missing key reads as an empty string, and then the add handler returns at
                    /// once and the remove handler skips deletion.
                    /// </summary>
                    public string ProjectCode {
                        get {
                            return Session["E_ProjectCode"] != null ? Session["E_ProjectCode"].ToString() : "";
                        }
                        set {
                            Session["E_ProjectCode"] = value;
                        }
                    }

                    public string FormCode {
                        get {
                            return Session["E_FormCode"] != null ? Session["E_FormCode"].ToString() : "";
                        }
                        set {
                            Session["E_FormCode"] = value;
                        }
                    }

                    /// <summary>
                    /// Position of the edited area inside Form, or -1 when no area exists yet for
                    /// the current rank; most handlers test for -1 before indexing Form, and the
                    /// value is looked up again by rank after each add, save or removal.
                    /// </summary>
                    public int AreaIndex {
                        get {
                            return Session["E_AreaIndex"] != null ? (int)Session["E_AreaIndex"] : -1;
                        }
                        set {
                            Session["E_AreaIndex"] = value;
                        }
                    }

                    /// <summary>
                    /// Rank of the area taken from the query string; it defaults to 0 and is the
                    /// key GetAreaIndex uses to find the area again after the form changes.
                    /// </summary>
                    public int AreaRank {
                        get {
                            return Session["E_AreaRank"] != null ? (int)Session["E_AreaRank"] : 0;
                        }
                        set {
                            Session["E_AreaRank"] = value;
                        }
                    }

                    /// <summary>
                    /// The question shown in the preview, kept in session so a later callback with
                    /// refresh false can re-render it with changed display flags without loading it
                    /// again; like Form, the getter creates an empty Question when the key is
                    /// missing.
                    /// </summary>
                    public Objects.Projects.Question QuestionData {
                        get {
                            if (Session["QuestionDataEdit"] == null) {
                                Session["QuestionDataEdit"] = new Objects.Projects.Question();
                            }
                            return (Objects.Projects.Question)Session["QuestionDataEdit"];
                        }
                        set {
                            Session["QuestionDataEdit"] = value;
                        }
                    }

                    /// <summary>
                    /// Reads the area's rank and position from the request and copies the form's
                    /// codes into session; it must run before any method that reads AreaIndex,
                    /// ProjectCode or FormCode.
                    /// </summary>
                    public void InitializeVariable() {
                        string areaRank = Request.QueryString["AreaRank"];
                        if (!string.IsNullOrEmpty(areaRank)) {
                            // Only the last character of the AreaRank parameter is converted, so
                            // ranks are single digits: "Area3" gives 3 and "12" gives 2; a last
                            // character that is not a digit makes Convert.ToInt32 throw a
                            // FormatException.
                            AreaRank = System.Convert.ToInt32(areaRank.Substring(areaRank.Length - 1, 1));
                            // When the form holds no area of this rank the index is -1, which puts
                            // the control in new-area mode for saving and adding.
                            AreaIndex = Form.GetAreaIndex(AreaRank);
                        }
                        // The codes are copied from Form even when the query string has no rank,
                        // so the add handler still has them.
                        ProjectCode = Form.ProjectCode;
                        FormCode = Form.FormCode;
                    }

                    /// <summary>
                    /// The calendar skin and the client-side collapse scripts are applied on every
                    /// request, first load and callback alike.
                    /// </summary>
                    protected void Page_Load(object sender, System.EventArgs e) {
                        Objects.Commun.Commun.ApplySkinToCalendar(DTPDateInvisibility, Profile.Theme, Profile.Culture);
                        AddSabierToControls();
                        // First-load order matters: InitializeVariable sets AreaIndex before the
                        // lists that read it, FillDrpProject selects ALL before the available list
                        // reads DrpProject, and FillDrps fills role and category before
                        // FillFormAreaInformation selects the area's values in them.
                        if (!Page.IsPostBack) {
                            Objects.Commun.Commun.SetSginToRDM(RDM, Profile.Theme);
                            InitializeVariable();
                            FillDrpProject();
                            FillDrps();
                            InitializationGlobalisation();
                            FillLstQuestion();
                            FillLstQuestionDisponible();
                            FillFormAreaInformation();
                        }
                        // Runs on every request so the preview follows the current selections; on
                        // first load the available list has its first item selected, so that
                        // question is the one previewed.
                        BindData(false);
                    }

                    /// <summary>
                    /// Fills the three drop-downs and two radio lists from reference data in the
                    /// user's culture, sorts the drop-downs and applies defaults.
                    /// </summary>
                    private void FillDrps() {
                        Objects.Commun.Commun.FillDrp("CATEGORY", DrpCategory, Profile.Culture);
                        Objects.Commun.Commun.FillDrp("ROLE", DrpRole, Profile.Culture);
                        Objects.Commun.Commun.FillDrp("QUESTIONVISIBILITY", DrpVisibility, Profile.Culture);
                        Objects.Commun.Commun.SortDrp(DrpCategory, true);
                        Objects.Commun.Commun.SortDrp(DrpRole, true);
                        Objects.Commun.Commun.SortDrp(DrpVisibility, true);
                        Objects.Commun.Commun.FillRbt("ORIENTATION", "REFERENCE", RbtOrientation, Profile.Culture);
                        // Each default is applied only when the reference data contains that
                        // value, so a missing value is never selected; orientation defaults to
                        // "2", title visibility to "1" and question visibility to "0".
                        if (RbtOrientation.Items.FindByValue("2") != null) {
                            RbtOrientation.SelectedValue = "2";
                        }
                        Objects.Commun.Commun.FillRbt("OUINON", "REFERENCE", RbtTitleVisibility, Profile.Culture);
                        if (RbtTitleVisibility.Items.FindByValue("1") != null) {
                            RbtTitleVisibility.SelectedValue = "1";
                        }
                        if (DrpVisibility.Items.FindByValue("0") != null) {
                            DrpVisibility.SelectedValue = "0";
                        }
                    }

                    /// <summary>
                    /// Lists every project returned by ProjectsList with the "All" criterion, after
                    /// a leading ALL entry that FindQuestion and FillLstQuestionDisponible treat as
                    /// no project filter.
                    /// </summary>
                    private void FillDrpProject() {
                        List<Objects.Projects.Project> projects = BLL.ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);
                        DrpProject.Items.Clear();
                        DrpProject.Items.Add(new ListItem(Resources.Projects.LblAll, "ALL"));
                        foreach (Objects.Projects.Project project in projects) {
                            DrpProject.Items.Add(new ListItem(project.ProjectLabel, project.ProjectCode));
                        }
                        // Sorting runs after the ALL entry is added, so its place in the list
                        // depends on SortDrp; it is then selected by value rather than by
                        // position.
                        Objects.Commun.Commun.SortDrp(DrpProject, true);
                        DrpProject.SelectedValue = "ALL";
                        // UpdateAfterCallBack tells Anthem to re-render this control in the
                        // callback response.
                        DrpProject.UpdateAfterCallBack = true;
                    }

                    /// <summary>
                    /// In edit mode, shows the stored title and selects the area's role and
                    /// category when those codes exist in the lists; otherwise the defaults set by
                    /// FillDrps remain.
                    /// </summary>
                    private void FillFormAreaInformation() {
                        if (AreaIndex != -1) {
                            Objects.Projects.FormArea area = Form[AreaIndex];
                            TxtTitlePavier.Text = area.AreaLabel;
                            if (DrpRole.Items.FindByValue(area.RoleCode) != null) {
                                DrpRole.SelectedValue = area.RoleCode;
                            }
                            if (DrpCategory.Items.FindByValue(area.CategoryCode) != null) {
                                DrpCategory.SelectedValue = area.CategoryCode;
                            }
                        }
                    }

                    private void AddSabierToControls() {
                        // Session["SitePath"] must be set before this control loads; a missing key
                        // makes ToString throw a NullReferenceException on every request.
                        string sitePath = System.Web.HttpContext.Current.Session["SitePath"].ToString();
                        // Example: site path "app", theme "Blue" and culture "fr" give
                        // "/app/App_Themes/Blue_fr/Images/ImgCommun/".
                        string imagePath = "/" + sitePath + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun/";
                        // One script toggles both dockable objects, passing each client ID, the
                        // expand and collapse image URLs and the clicked element to the client
                        // function ExpandDockableObject1; it is attached to both collapse images,
                        // so clicking either one toggles both panels together.
                        string script = "ExpandDockableObject1('" + RadDockableObject1.ClientID + "','" + imagePath + "img_mn_expand.gif','" + imagePath + "img_mn_collapse.gif',this);"
                            + "ExpandDockableObject1('" + RadDockableObject0.ClientID + "','" + imagePath + "img_mn_expand.gif','" + imagePath + "img_mn_collapse.gif',this);";
                        ((global::Anthem.Image)RadDockingZone0.FindControl("ImgCollapseExpand0")).Attributes.Add("onClick", script);
                        ((global::Anthem.Image)RadDockingZone1.FindControl("ImgCollapseExpand1")).Attributes.Add("onClick", script);
                        // Each of the six editing buttons below is passed to AddSurvol.
                        Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
                        Objects.Commun.Commun.AddSurvol(ImgBtnSave);
                        Objects.Commun.Commun.AddSurvol(ImgBtnHaut);
                        Objects.Commun.Commun.AddSurvol(ImgBtnBas);
                        Objects.Commun.Commun.AddSurvol(ImgBtnSelectDroite);
                        Objects.Commun.Commun.AddSurvol(ImgBtnSelectGauche);
                    }

                    /// <summary>
                    /// Sets tooltips and label texts from the resource files; Page_Load calls it on
                    /// first load only.
                    /// </summary>
                    private void InitializationGlobalisation() {
                        ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
                        ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
                        ImgBtnSelectGauche.ToolTip = Resources.Commun.ImgBtnSelectGauche;
                        ImgBtnSelectDroite.ToolTip = Resources.Commun.ImgBtnSelectDroite;
                        LblCategory.Text = Resources.Projects.LblCategory + " : ";
                        LblRole.Text = Resources.Projects.LblRole + " :  ";
                        ImgBtnHaut.ToolTip = Resources.Commun.ImgBtnTop;
                        ImgBtnBas.ToolTip = Resources.Commun.ImgBtnBottom;
                        ImgBtnFilter.ToolTip = Resources.Commun.LblFilter;
                        ((global::Anthem.Label)RadDockingZone0.FindControl("LblRadDockingZone0")).Text = Resources.Projects.LblViewerAndSimulation;
                        // Indexes 0 and 1 require each of these radio lists to declare at least
                        // two items in its markup; fewer would throw an
                        // ArgumentOutOfRangeException.
                        RbtReturnToLigne.Items[0].Text = Resources.Projects.LblInLigne;
                        RbtReturnToLigne.Items[1].Text = Resources.Projects.LblReturnToLigne;
                        RbtnViewDetail.Items[0].Text = Resources.Projects.LblDetail;
                        RbtnViewDetail.Items[1].Text = Resources.Commun.MnuDependencyList;
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblQuestionCode")).Text = Resources.Commun.LblCode + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblQuestionLabel")).Text = Resources.Projects.LblQuestionLabel + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblQuestionNatureLabel")).Text = Resources.Projects.LblQuestionNature + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblQuestionRequest")).Text = Resources.Projects.LblRequest + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblProjectLabel")).Text = Resources.Projects.LblProjet + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblResponseTypeLabel")).Text = Resources.Projects.LblResponseDataType + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblQuestionDisposition")).Text = Resources.Projects.LblQuestionDisposition + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblCreatedBy")).Text = " " + Resources.Commun.LblCreatedBy + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblCreatedDate")).Text = " " + Resources.Commun.LblAt + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblModifiedBy")).Text = " " + Resources.Commun.LblModifiedBy + " : ";
                        ((global::Anthem.Label)RadDockableObject1.FindControl("LblModifiedDate")).Text = " " + Resources.Commun.LblAt + " : ";
                    }

                    /// <summary>
                    /// Rebuilds the area's question list in the area's own order, so list position
                    /// i always matches area position i; the move handlers rely on that when they
                    /// pass list indexes to QuestionPermute.
                    /// </summary>
                    private void FillLstQuestion() {
                        if (AreaIndex != -1) {
                            lstQuestion.Items.Clear();
                            Objects.Projects.FormArea area = Form[AreaIndex];
                            for (int i = 0; i < area.Count; i++) {
                                // The label is shown and the code is the item value that the move,
                                // remove and selection handlers look up.
                                lstQuestion.Items.Add(new ListItem(area[i].QuestionLabel, area[i].QuestionCode));
                                // Questions whose visibility code is "2" are styled red in the
                                // list.
                                if (area[i].QuestionVisibilityCode == "2") {
                                    lstQuestion.Items[i].Attributes.Add("style", "color:'red' ");
                                }
                            }
                            lstQuestion.UpdateAfterCallBack = true;
                        }
                    }

                    /// <summary>
                    /// Fills the pool of questions that can be added, chosen by the project
                    /// drop-down: ALL lists every question, "00" uses the NotLinkedProject query,
                    /// and any other value lists that project's questions.
                    /// </summary>
                    private void FillLstQuestionDisponible() {
                        lstAvailabelQuestion.Items.Clear();
                        List<Objects.Projects.Question> questions;
                        if (DrpProject.SelectedValue == "ALL") {
                            questions = BLL.ProjectManager.QuestionsList("All", "", Profile.Culture);
                        } else if (DrpProject.SelectedValue == "00") {
                            questions = BLL.ProjectManager.QuestionsList("NotLinkedProject", "", Profile.Culture);
                        } else {
                            questions = BLL.ProjectManager.QuestionsList("ProjectCode", DrpProject.SelectedValue, Profile.Culture);
                        }
                        foreach (Objects.Projects.Question question in questions) {
                            lstAvailabelQuestion.Items.Add(new ListItem(question.QuestionLabel, question.QuestionCode));
                        }
                        // After sorting, the first item is selected so the preview has a question
                        // to show; an empty result leaves no selection.
                        Objects.Commun.Commun.SortLst(lstAvailabelQuestion, true);
                        if (lstAvailabelQuestion.Items.Count != 0) {
                            lstAvailabelQuestion.SelectedIndex = 0;
                        }
                        lstAvailabelQuestion.UpdateAfterCallBack = true;
                    }

                    /// <summary>
                    /// Tells whether the typed title clashes with another area. The area at the
                    /// current rank is checked first: if it already carries the same title,
                    /// compared upper-cased, the answer is false. Example: the area at rank 3 is
                    /// "Intro" and the box holds "INTRO"; the labels match, so saving the unchanged
                    /// title is allowed.
                    /// </summary>
                    private bool FormAreaExist() {
                        int index = Form.GetAreaIndex(AreaRank);
                        if (index != -1 && Form[index].AreaLabel.ToUpper() == TxtTitlePavier.Text.ToUpper()) {
                            return false;
                        }
                        // Otherwise the whole form is searched for an area with this title through
                        // the "TITLE" criterion.
                        return Form.FormAreaExist("TITLE", TxtTitlePavier.Text);
                    }

                    /// <summary>
                    /// Saves the area. When it exists, the title and its question count decide the
                    /// action; when it does not, a titled new area is created at the current rank
                    /// and then saved.
                    /// </summary>
                    protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
                        string title = TxtTitlePavier.Text;
                        if (AreaIndex != -1) {
                            // The duplicate check runs before any of the title cases.
                            if (FormAreaExist()) {
                                BLL.MessageManager.AlertMsg(Resources.Messages.LblTitleAreaExist.Replace("#1", title));
                                return;
                            }
                            int questionCount = Form[AreaIndex].Count;
                            // Four cases: a title with questions saves; no title and no questions
                            // asks whether to clear the area; no title with questions is refused;
                            // a title without questions also saves.
                            if (!string.IsNullOrEmpty(title) && questionCount != 0) {
                                SaveArea();
                            } else if (string.IsNullOrEmpty(title) && questionCount == 0) {
                                // The empty title is kept in session so FormAreaClear, run later
                                // from the confirmation, can put it back into the text box.
                                Session["TmpAreaTitle"] = title;
                                // FormAreaClear is handed to the confirmation and is not called
                                // directly in this request.
                                BLL.MessageManager.Confirm(Resources.Messages.LblEmptyAreaTitle, new BLL.Delegate(FormAreaClear));
                            } else if (string.IsNullOrEmpty(title) && questionCount != 0) {
                                BLL.MessageManager.AlertMsg(Resources.Messages.LblRequiredAreaTitle);
                            } else {
                                SaveArea();
                            }
                            return;
                        }
                        // A new area needs a title; an empty one is refused before any duplicate
                        // check.
                        if (string.IsNullOrEmpty(title)) {
                            BLL.MessageManager.AlertMsg(Resources.Messages.LblRequiredAreaTitle);
                            return;
                        }
                        if (FormAreaExist()) {
                            // AreaIndex is refreshed from the rank before the alert, so it matches
                            // whatever area the form now holds at this rank.
                            AreaIndex = Form.GetAreaIndex(AreaRank);
                            BLL.MessageManager.AlertMsg(Resources.Messages.LblTitleAreaExist.Replace("#1", title));
                            return;
                        }
                        // The new area takes the session codes, the current rank, the chosen role
                        // and category, and the signed-in user and current time for its audit
                        // fields.
                        Objects.Projects.FormArea area = new Objects.Projects.FormArea();
                        area.ProjectCode = ProjectCode;
                        area.FormCode = FormCode;
                        // A new area is sequenced by its rank, as in the add handler.
                        area.SequenceArea = AreaRank;
                        area.AreaLabel = title;
                        area.AreaRank = AreaRank;
                        area.RoleCode = DrpRole.SelectedValue;
                        area.CategoryCode = DrpCategory.SelectedValue;
                        area.CreatedBy = Page.User.Identity.Name;
                        area.ModifiedBy = Page.User.Identity.Name;
                        area.CreatedDate = System.DateTime.Now;
                        area.ModifiedDate = System.DateTime.Now;
                        area.LastUpdate = System.DateTime.Now;
                        // The area is added to the session form before SaveArea calls
                        // FormAreaInsert on it.
                        Form.Add(area);
                        // The added area's position is looked up by rank because SaveArea reads
                        // Form[AreaIndex].
                        AreaIndex = Form.GetAreaIndex(AreaRank);
                        SaveArea();
                    }

                    /// <summary>
                    /// Copies the title, role and category from the page into the area, calls
                    /// FormAreaInsert on it, writes one trace entry per question, then re-renders
                    /// the preview and reloads the opener window. AreaIndex must point at an
                    /// existing area when this is called.
                    /// </summary>
                    private void SaveArea() {
                        Objects.Projects.FormArea area = Form[AreaIndex];
                        area.AreaLabel = TxtTitlePavier.Text;
                        area.RoleCode = DrpRole.SelectedValue;
                        area.CategoryCode = DrpCategory.SelectedValue;
                        area.FormAreaInsert();
                        foreach (Objects.Projects.FormDataDetail detail in area) {
                            // The trace text pairs each question's label with its visibility label
                            // under resource captions and ends with a comma and a space.
                            string trace = Resources.Projects.LblQuestionLabel + " :" + detail.QuestionLabel + ", "
                                + Resources.Projects.LblVisible + " :" + detail.VisibilityLabel + ", ";
                            Objects.Commun.Commun.CreateTrace("4", "2", trace, detail.ProjectCode, "", detail.FormCode, "");
                        }
                        // Looked up by rank again after the insert so AreaIndex agrees with where
                        // the form now holds this rank.
                        AreaIndex = Form.GetAreaIndex(AreaRank);
                        BindData(true);
                        // Assigning the opener's location to itself reloads the page that opened
                        // this popup, so it shows the saved area.
                        global::Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
                    }

                    /// <summary>
                    /// Runs from the confirmation raised when saving an area that has neither title
                    /// nor questions: restores the typed title, clears the area, drops it from Form
                    /// and refreshes the preview and the opener.
                    /// </summary>
                    private void FormAreaClear() {
                        if (Session["TmpAreaTitle"] != null) {
                            TxtTitlePavier.Text = Session["TmpAreaTitle"].ToString();
                            Session["TmpAreaTitle"] = null;
                        }
                        TxtTitlePavier.UpdateAfterCallBack = true;
                        // FormAreaClear on the area runs before the area is removed from the form,
                        // while Form[AreaIndex] still points at it.
                        Form[AreaIndex].FormAreaClear();
                        Form.Remove(Form[AreaIndex]);
                        // After the removal the lookup by rank no longer finds the removed area,
                        // so AreaIndex stops pointing at it.
                        AreaIndex = Form.GetAreaIndex(AreaRank);
                        BindData(true);
                        global::Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
                    }

                    /// <summary>
                    /// Queues a reload of the opener first and then the closing of this popup; both
                    /// scripts run on the client after the callback returns.
                    /// </summary>
                    protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
                        global::Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
                        global::Anthem.Manager.AddScriptForClientSideEval("window.close();");
                    }

                    /// <summary>
                    /// Adds each selected available question to the area, creating the area on the
                    /// first add if it does not exist yet. Selected questions that cannot be added
                    /// are collected into two code lists that feed the alerts shown after the loop.
                    /// </summary>
                    protected void ImgBtnSelectGauche_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
                        string duplicateCodes = "";
                        string linkedCodes = "";
                        // Without project and form codes nothing is added and the area list is not
                        // refreshed.
                        if (string.IsNullOrEmpty(ProjectCode) || string.IsNullOrEmpty(FormCode)) {
                            return;
                        }
                        for (int i = 0; i <= lstAvailabelQuestion.Items.Count - 1; i++) {
                            ListItem item = lstAvailabelQuestion.Items[i];
                            if (!item.Selected) {
                                continue;
                            }
                            // A question counts as linked when DependencyCount under
                            // "QUESTIONLIKEDTREAT" is non-zero; such a question is refused when
                            // the form already contains a linked question, so this path adds at
                            // most one of them to a form.
                            bool linked = Objects.Commun.Commun.DependencyCount("00", "QUESTIONLIKEDTREAT", item.Value) != 0;
                            if (linked && Form.ContainsLinkedQuestion()) {
                                // Codes are joined as "(A - B", and the closing parenthesis is
                                // added when the message is built; for example Q1 and Q2 give "(Q1
                                // - Q2)".
                                linkedCodes += (linkedCodes == "" ? "(" : " - ") + item.Value;
                            } else if (!Form.QuestionExist("FormCode", item.Value)) {
                                // The area is created here, with the text box's title even if it
                                // is empty, so a first add works before the area was ever saved;
                                // AreaIndex then points at it for the remaining items.
                                if (AreaIndex == -1) {
                                    Objects.Projects.FormArea area = new Objects.Projects.FormArea();
                                    area.ProjectCode = ProjectCode;
                                    area.FormCode = FormCode;
                                    area.SequenceArea = AreaRank;
                                    area.AreaLabel = TxtTitlePavier.Text;
                                    area.AreaRank = AreaRank;
                                    area.RoleCode = DrpRole.SelectedValue;
                                    area.CategoryCode = DrpCategory.SelectedValue;
                                    area.CreatedBy = Page.User.Identity.Name;
                                    area.ModifiedBy = Page.User.Identity.Name;
                                    area.CreatedDate = System.DateTime.Now;
                                    area.ModifiedDate = System.DateTime.Now;
                                    area.LastUpdate = System.DateTime.Now;
                                    Form.Add(area);
                                    AreaIndex = Form.GetAreaIndex(AreaRank);
                                }
                                // FillInfoQuestions loads the question's stored data into a new
                                // detail, and the assignments below then override it with this
                                // form's context.
                                Objects.Projects.FormDataDetail detail = FillInfoQuestions(item.Value);
                                detail.QuestionCode = item.Value;
                                detail.ProjectCode = ProjectCode;
                                detail.FormCode = FormCode;
                                detail.QuestionLabel = item.Text;
                                detail.SequenceArea = Form[AreaIndex].SequenceArea;
                                // Sequence numbers are 1-based and appended at the end: an area
                                // holding 3 questions gives the new one 4.
                                detail.SequenceQuestion = Form[AreaIndex].Count + 1;
                                // Chooses which radio list supplies OrientationCode: response type
                                // "8", or type "5" with a disposition other than "1", takes
                                // RbtOrientation, and every other question takes RbtReturnToLigne.
                                // This is the same test as useOrientation in FillViewInfo, so the
                                // stored code matches the list shown for that question.
                                if ((detail.ResponseTypeCode == "5" && detail.QuestionDispositionCode != "1") || detail.ResponseTypeCode == "8") {
                                    detail.OrientationCode = RbtOrientation.SelectedValue;
                                } else {
                                    detail.OrientationCode = RbtReturnToLigne.SelectedValue;
                                }
                                detail.QuestionVisibilityCode = DrpVisibility.SelectedValue;
                                // The visibility date is stored as a short date string in the
                                // current culture's format.
                                detail.QuestionVisibilityDate = System.DateTime.Now.ToShortDateString();
                                detail.VisibilityCode = RbtTitleVisibility.SelectedValue;
                                detail.CreatedDate = System.DateTime.Now;
                                detail.CreatedBy = Page.User.Identity.Name;
                                detail.ModifiedDate = System.DateTime.Now;
                                detail.ModifiedBy = Page.User.Identity.Name;
                                detail.LastUpdate = System.DateTime.Now;
                                // The detail is appended to the session area; the list box shows
                                // it once FillLstQuestion runs after the loop.
                                Form[AreaIndex].Add(detail);
                            } else {
                                duplicateCodes += (duplicateCodes == "" ? "(" : " - ") + item.Value;
                            }
                        }
                        // The area list is refilled before any alert, so added questions appear
                        // even when others were refused.
                        FillLstQuestion();
                        // Duplicates are reported first and return, so when both kinds of refusal
                        // occur only the duplicate alert appears.
                        if (duplicateCodes != "") {
                            BLL.MessageManager.AlertMsg(Resources.Messages.LblCanNotInsertDoubleQuestion.Replace("#1", duplicateCodes + ")"));
                            return;
                        }
                        if (linkedCodes != "") {
                            BLL.MessageManager.AlertMsg(Resources.Messages.LblCanNotInsertDoubleQuestionDosage.Replace("#1", linkedCodes + ")"));
                        }
                    }

                    /// <summary>
                    /// Loads detail data for one question by its code, in the user's culture.
                    /// </summary>
                    private Objects.Projects.FormDataDetail FillInfoQuestions(string questionCode) {
                        return BLL.ProjectManager.FillQuestionInfo("QuestionCode", questionCode, Profile.Culture);
                    }

                    /// <summary>
                    /// Removes each selected area question from the form, unless FormHeaderIsUsed
                    /// reports the form as used; in that case nothing is removed and an alert is
                    /// shown.
                    /// </summary>
                    protected void ImgBtnSelectDroite_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
                        if (AreaIndex == -1) {
                            return;
                        }
                        if (!string.IsNullOrEmpty(ProjectCode) && !string.IsNullOrEmpty(FormCode)) {
                            // The "FORMCODE" check is made once for the whole form, before any
                            // deletion.
                            if (Form.FormHeaderIsUsed("FORMCODE")) {
                                BLL.MessageManager.AlertMsg(Resources.Messages.LblCanNotDeleteQuestion);
                            } else {
                                for (int i = 0; i <= lstQuestion.Items.Count - 1; i++) {
                                    if (lstQuestion.Items[i].Selected) {
                                        // QuestionDelete is called on Form with the question's
                                        // code, not on the area.
                                        Form.QuestionDelete(lstQuestion.Items[i].Value);
                                    }
                                }
                            }
                        }
                        // The list is refilled whether or not anything was removed, which also
                        // drops the selection.
                        FillLstQuestion();
                    }

                    /// <summary>
                    /// Selecting an area question clears the available selection, because BindData
                    /// does nothing when both lists have a selection; refresh true loads the
                    /// question again with its stored settings.
                    /// </summary>
                    protected void lstQuestion_SelectedIndexChanged(object sender, System.EventArgs e) {
                        lstAvailabelQuestion.SelectedIndex = -1;
                        lstAvailabelQuestion.UpdateAfterCallBack = true;
                        BindData(true);
                    }

                    /// <summary>
                    /// Picks the preview source: the selected available question first, else the
                    /// selected area question. When both or neither list has a selection, nothing
                    /// is re-rendered.
                    /// </summary>
                    private void BindData(bool refresh) {
                        if (lstAvailabelQuestion.SelectedItem != null && lstQuestion.SelectedItem != null) {
                            return;
                        }
                        if (lstAvailabelQuestion.SelectedItem != null) {
                            FillViewInfo(lstAvailabelQuestion.SelectedItem.Value, refresh);
                        } else if (lstQuestion.SelectedItem != null) {
                            FillViewInfo(refresh);
                        }
                    }

                    /// <summary>
                    /// Previews an available question: loads it fresh, applies the current radio
                    /// settings to it, and shows it with its dependencies, details and visibility.
                    /// </summary>
                    private void FillViewInfo(string questionCode, bool refresh) {
                        List<Objects.Projects.Question> questions = new List<Objects.Projects.Question>();
                        QuestionData = BLL.ProjectManager.QuestionsGet("QuestionCode", questionCode, Profile.Culture);
                        // Trace: type "8" uses orientation; type "5" uses it unless its
                        // disposition is "1"; any other type, and type "5" with disposition "1",
                        // uses the return-to-line setting instead.
                        bool useOrientation = (QuestionData.ResponseTypeCode == "5" || QuestionData.ResponseTypeCode == "8")
                            && !(QuestionData.ResponseTypeCode == "5" && QuestionData.QuestionDispositionCode == "1");
                        if (useOrientation) {
                            RbtOrientation.Visible = true;
                            RbtReturnToLigne.Visible = false;
                            // Orientation "1" maps to Horizontal and any other value to Vertical.
                            QuestionData.P_OrientationCode = Objects.Projects.Question.EnumExtendRepeatDirection.Vertical;
                            if (RbtOrientation.SelectedValue == "1") {
                                QuestionData.P_OrientationCode = Objects.Projects.Question.EnumExtendRepeatDirection.Horizontal;
                            }
                        } else {
                            RbtOrientation.Visible = false;
                            RbtReturnToLigne.Visible = true;
                            // Any return-to-line value other than "0" turns the option on.
                            QuestionData.P_ReturnChoiceToLigne = RbtReturnToLigne.SelectedValue != "0";
                        }
                        RbtOrientation.UpdateAfterCallBack = true;
                        RbtReturnToLigne.UpdateAfterCallBack = true;
                        // The question label is shown unless title visibility is "0".
                        QuestionData.P_ViewQuestionLabel = RbtTitleVisibility.SelectedValue != "0";
                        questions.Add(QuestionData);
                        // The Area1 control inside RadDockableObject0 renders the preview; it
                        // receives a one-item list, and SetQuestionList is called after the data
                        // is assigned.
                        Modules.Projects.Controls.QuestionLibrary.Modules_Projects_Controls_QuestionLibrary_Area areaControl = (Modules.Projects.Controls.QuestionLibrary.Modules_Projects_Controls_QuestionLibrary_Area)RadDockableObject0.FindControl("Area1");
                        areaControl.AreaData = questions;
                        areaControl.SetQuestionList();
                        // The dependency, detail and visibility fillers all read QuestionData, so
                        // they run after it is set.
                        FillDep();
                        FillDetail();
                        FillDrpInvisibility();
                    }

                    /// <summary>
                    /// Previews the selected area question. With refresh, it loads the question
                    /// again, overlays the settings stored in the area for it and moves the radio
                    /// lists to match; without refresh it re-renders the session QuestionData as
                    /// the radio handlers left it.
                    /// </summary>
                    private void FillViewInfo(bool refresh) {
                        List<Objects.Projects.Question> questions = new List<Objects.Projects.Question>();
                        if (refresh) {
                            // When the area does not hold this code the index is -1 and no stored
                            // settings are overlaid.
                            int index = Form[AreaIndex].GetQuestionIndex(lstQuestion.SelectedValue);
                            QuestionData = BLL.ProjectManager.QuestionsGet("QuestionCode", lstQuestion.SelectedValue, Profile.Culture);
                            if (index != -1) {
                                Objects.Projects.FormDataDetail detail = Form[AreaIndex][index];
                                // One stored OrientationCode feeds both flags: "1" means
                                // return-to-line on and Horizontal, anything else means off and
                                // Vertical; the add and radio handlers store either list's value
                                // in this same field.
                                QuestionData.P_ReturnChoiceToLigne = detail.OrientationCode == "1";
                                QuestionData.P_OrientationCode = detail.OrientationCode == "1"
                                    ? Objects.Projects.Question.EnumExtendRepeatDirection.Horizontal
                                    : Objects.Projects.Question.EnumExtendRepeatDirection.Vertical;
                                QuestionData.P_ViewQuestionLabel = detail.VisibilityCode == "1";
                            }
                            bool useOrientation = (QuestionData.ResponseTypeCode == "5" || QuestionData.ResponseTypeCode == "8")
                                && !(QuestionData.ResponseTypeCode == "5" && QuestionData.QuestionDispositionCode == "1");
                            if (useOrientation) {
                                RbtOrientation.Visible = true;
                                RbtReturnToLigne.Visible = false;
                                // Here the radios are set from the question, the reverse of
                                // FillViewInfo(string, bool), which sets the question from the
                                // radios.
                                RbtOrientation.SelectedValue = QuestionData.P_OrientationCode == Objects.Projects.Question.EnumExtendRepeatDirection.Horizontal ? "1" : "2";
                            } else {
                                RbtOrientation.Visible = false;
                                RbtReturnToLigne.Visible = true;
                                RbtReturnToLigne.SelectedValue = QuestionData.P_ReturnChoiceToLigne ? "1" : "0";
                            }
                            RbtOrientation.UpdateAfterCallBack = true;
                            RbtReturnToLigne.UpdateAfterCallBack = true;
                            RbtTitleVisibility.SelectedValue = QuestionData.P_ViewQuestionLabel ? "1" : "0";
                            RbtTitleVisibility.UpdateAfterCallBack = true;
                            // Only the refresh path syncs the visibility drop-down.
                            FillDrpInvisibility();
                        }
                        questions.Add(QuestionData);
                        Modules.Projects.Controls.QuestionLibrary.Modules_Projects_Controls_QuestionLibrary_Area areaControl = (Modules.Projects.Controls.QuestionLibrary.Modules_Projects_Controls_QuestionLibrary_Area)RadDockableObject0.FindControl("Area1");
                        areaControl.AreaData = questions;
                        areaControl.SetQuestionList();
                        FillDep();
                        FillDetail();
                    }

                    /// <summary>
                    /// Shows the stored visibility code of the selected area question in
                    /// DrpVisibility when the drop-down contains it; nothing happens without an
                    /// area or an area selection.
                    /// </summary>
                    private void FillDrpInvisibility() {
                        if (AreaIndex == -1 || lstQuestion.SelectedItem == null) {
                            return;
                        }
                        int index = Form[AreaIndex].GetQuestionIndex(lstQuestion.SelectedItem.Value);
                        if (index != -1) {
                            string visibilityCode = Form[AreaIndex][index].QuestionVisibilityCode;
                            if (DrpVisibility.Items.FindByValue(visibilityCode) != null) {
                                DrpVisibility.SelectedValue = visibilityCode;
                            }
                        }
                    }

                    /// <summary>
                    /// Selecting an available question clears the area selection so BindData
                    /// previews this one, then refills the area list, which also drops any
                    /// selection left in it.
                    /// </summary>
                    protected void lstAvailabelQuestion_SelectedIndexChanged(object sender, System.EventArgs e) {
                        lstQuestion.SelectedIndex = -1;
                        lstQuestion.UpdateAfterCallBack = true;
                        BindData(true);
                        FillLstQuestion();
                    }

                    /// <summary>
                    /// Moves each selected question up one place, scanning from the top so a moved
                    /// item is not met again; the first item passes i-1, which is -1.
                    /// </summary>
                    protected void ImgBtnHaut_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
                        if (AreaIndex != -1) {
                            string selectedValue = lstQuestion.SelectedValue;
                            for (int i = 0; i <= lstQuestion.Items.Count - 1; i++) {
                                if (lstQuestion.Items[i].Selected) {
                                    Form[AreaIndex].QuestionPermute(i, i - 1);
                                }
                            }
                            // Refilling clears the selection, so only the first selected question,
                            // taken from SelectedValue before the move, is selected again.
                            FillLstQuestion();
                            if (lstQuestion.Items.FindByValue(selectedValue) != null) {
                                lstQuestion.SelectedValue = selectedValue;
                            }
                            // BindData without refresh re-renders the session QuestionData.
                            BindData(false);
                        }
                    }

                    /// <summary>
                    /// Moves each selected question down one place, scanning from the bottom so a
                    /// moved item is not met again.
                    /// The last item passes i+1, one past the end.
                    /// </summary>
                    protected void ImgBtnBas_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
                        if (AreaIndex != -1) {
                            string selectedValue = lstQuestion.SelectedValue;
                            for (int i = lstQuestion.Items.Count - 1; i >= 0; i--) {
                                if (lstQuestion.Items[i].Selected) {
                                    Form[AreaIndex].QuestionPermute(i, i + 1);
                                }
                            }
                            // As in the upward move, only the first selected question is selected
                            // again after the refill.
                            FillLstQuestion();
                            if (lstQuestion.Items.FindByValue(selectedValue) != null) {
                                lstQuestion.SelectedValue = selectedValue;
                            }
                            BindData(false);
                        }
                    }

                    /// <summary>
                    /// Stores the chosen title visibility in the selected area question and in the
                    /// session QuestionData, so BindData without refresh shows the change without
                    /// loading again.
                    /// </summary>
                    protected void RbtTitleVisibility_SelectedIndexChanged(object sender, System.EventArgs e) {
                        if (AreaIndex == -1) {
                            return;
                        }
                        if (lstQuestion.SelectedItem != null) {
                            int index = Form[AreaIndex].GetQuestionIndex(lstQuestion.SelectedItem.Value);
                            if (index != -1) {
                                Form[AreaIndex][index].VisibilityCode = RbtTitleVisibility.SelectedValue;
                                QuestionData.P_ViewQuestionLabel = RbtTitleVisibility.SelectedValue == "1";
                            }
                        }
                        BindData(false);
                    }

                    /// <summary>
                    /// Same pattern for orientation: "1" becomes Horizontal in the preview and any
                    /// other value Vertical, and the code is stored in the area question.
                    /// </summary>
                    protected void RbtOrientation_SelectedIndexChanged(object sender, System.EventArgs e) {
                        if (AreaIndex == -1) {
                            return;
                        }
                        if (lstQuestion.SelectedItem != null) {
                            int index = Form[AreaIndex].GetQuestionIndex(lstQuestion.SelectedItem.Value);
                            if (index != -1) {
                                Form[AreaIndex][index].OrientationCode = RbtOrientation.SelectedValue;
                                QuestionData.P_OrientationCode = RbtOrientation.SelectedValue == "1"
                                    ? Objects.Projects.Question.EnumExtendRepeatDirection.Horizontal
                                    : Objects.Projects.Question.EnumExtendRepeatDirection.Vertical;
                            }
                        }
                        BindData(false);
                    }

                    /// <summary>
                    /// Changing the project rebuilds the available list through the same filter as
                    /// the filter button.
                    /// </summary>
                    protected void DrpProject_SelectedIndexChanged(object sender, System.EventArgs e) {
                        FindQuestion();
                    }

                    /// <summary>
                    /// The filter button rebuilds the available list from the project choice and
                    /// the filter text.
                    /// </summary>
                    protected void ImgBtnFilter_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
                        FindQuestion();
                    }

                    /// <summary>
                    /// Uses the same project query as FillLstQuestionDisponible, with one more
                    /// step: each question's Flag is set to the negation of IsEquals for the filter
                    /// box and its label, and only questions whose Flag is true are listed.
                    /// </summary>
                    private void FindQuestion() {
                        lstAvailabelQuestion.Items.Clear();
                        List<Objects.Projects.Question> questions;
                        if (DrpProject.SelectedValue == "ALL") {
                            questions = BLL.ProjectManager.QuestionsList("All", "", Profile.Culture);
                        } else if (DrpProject.SelectedValue == "00") {
                            questions = BLL.ProjectManager.QuestionsList("NotLinkedProject", "", Profile.Culture);
                        } else {
                            questions = BLL.ProjectManager.QuestionsList("ProjectCode", DrpProject.SelectedValue, Profile.Culture);
                        }
                        foreach (Objects.Projects.Question question in questions) {
                            question.Flag = !Objects.Commun.Commun.IsEquals(TxtFilterQuestion, question.QuestionLabel);
                            if (question.Flag) {
                                lstAvailabelQuestion.Items.Add(new ListItem(question.QuestionLabel, question.QuestionCode));
                            }
                        }
                        Objects.Commun.Commun.SortLst(lstAvailabelQuestion, true);
                        if (lstAvailabelQuestion.Items.Count != 0) {
                            lstAvailabelQuestion.SelectedIndex = 0;
                        }
                        lstAvailabelQuestion.UpdateAfterCallBack = true;
                    }

                    /// <summary>
                    /// The return-to-line choice is stored in OrientationCode, the same field the
                    /// orientation list writes, since each question shows only one of the two
                    /// lists.
                    /// </summary>
                    protected void RbtReturnToLigne_SelectedIndexChanged(object sender, System.EventArgs e) {
                        if (AreaIndex == -1) {
                            return;
                        }
                        if (lstQuestion.SelectedItem != null) {
                            int index = Form[AreaIndex].GetQuestionIndex(lstQuestion.SelectedItem.Value);
                            if (index != -1) {
                                Form[AreaIndex][index].OrientationCode = RbtReturnToLigne.SelectedValue;
                                QuestionData.P_ReturnChoiceToLigne = RbtReturnToLigne.SelectedValue == "1";
                            }
                        }
                        BindData(false);
                    }

                    /// <summary>
                    /// Lists the forms that use the current question, grouped by project. A rule is
                    /// inserted whenever the project code differs from the previous entry, except
                    /// before the first; for example forms in P1, P1, P2 give two lines, a rule,
                    /// then one line. With no forms the resource message replaces the list.
                    /// </summary>
                    private void FillDep() {
                        List<Objects.Projects.FormHeader> forms = BLL.ProjectManager.FormHeadersList("QuestionCode", "", QuestionData.QuestionCode, Profile.Culture);
                        global::Anthem.Label lstDep = (global::Anthem.Label)RadDockableObject1.FindControl("LstDep");
                        lstDep.Text = "";
                        string currentProject = "";
                        int count = 0;
                        foreach (Objects.Projects.FormHeader form in forms) {
                            if (currentProject != form.ProjectCode) {
                                currentProject = form.ProjectCode;
                                if (count != 0) {
                                    lstDep.Text += "<hr width='100px' />";
                                }
                            }
                            // Project codes and form labels are HTML-encoded before they go into
                            // the label's markup.
                            lstDep.Text += "<Strong>" + System.Web.HttpUtility.HtmlEncode(form.ProjectCode) + "</Strong>: " + System.Web.HttpUtility.HtmlEncode(form.FormLabel) + "<BR>";
                            count++;
                        }
                        if (count == 0) {
                            lstDep.Text = Resources.Messages.EmptyDepandancy;
                        }
                    }

                    /// <summary>
                    /// Fills the detail panel from QuestionData; text values are HTML-encoded and
                    /// dates are shown as short dates.
                    /// </summary>
                    private void FillDetail() {
                        System.Web.UI.Control panel = RadDockableObject1;
                        // With no question code, for example the empty Question the QuestionData
                        // getter creates, every field is blank and the audit fields show a single
                        // space.
                        bool hasQuestion = !string.IsNullOrEmpty(QuestionData.QuestionCode);
                        ((global::Anthem.Label)panel.FindControl("LblDataQuestionCode")).Text = hasQuestion ? System.Web.HttpUtility.HtmlEncode(QuestionData.QuestionCode) : "";
                        ((global::Anthem.Label)panel.FindControl("LblDataQuestionLabel")).Text = hasQuestion ? System.Web.HttpUtility.HtmlEncode(QuestionData.QuestionLabel) : "";
                        ((global::Anthem.Label)panel.FindControl("LblDataQuestionRequest")).Text = hasQuestion ? System.Web.HttpUtility.HtmlEncode(QuestionData.QuestionRequest) : "";
                        ((global::Anthem.Label)panel.FindControl("LblDataQuestionNatureLabel")).Text = hasQuestion ? System.Web.HttpUtility.HtmlEncode(QuestionData.QuestionNatureLabel) : "";
                        ((global::Anthem.Label)panel.FindControl("LblDataProjectLabel")).Text = hasQuestion ? System.Web.HttpUtility.HtmlEncode(QuestionData.ProjectLabel) : "";
                        ((global::Anthem.Label)panel.FindControl("LblDataResponseTypeLabel")).Text = hasQuestion ? System.Web.HttpUtility.HtmlEncode(QuestionData.ResponseTypeLabel) : "";
                        ((global::Anthem.Label)panel.FindControl("LblDataQuestionDisposition")).Text = hasQuestion ? System.Web.HttpUtility.HtmlEncode(QuestionData.QuestionDispositionLabel) : "";
                        ((global::Anthem.Label)panel.FindControl("LblDataCreatedBy")).Text = hasQuestion ? " " + System.Web.HttpUtility.HtmlEncode(QuestionData.CreatedBy) + " " : " ";
                        ((global::Anthem.Label)panel.FindControl("LblDataCreatedDate")).Text = hasQuestion ? " " + QuestionData.CreatedDate.ToShortDateString() + " " : " ";
                        ((global::Anthem.Label)panel.FindControl("LblDataModifiedBy")).Text = hasQuestion ? " " + System.Web.HttpUtility.HtmlEncode(QuestionData.ModifiedBy) + " " : " ";
                        ((global::Anthem.Label)panel.FindControl("LblDataModifiedDate")).Text = hasQuestion ? " " + QuestionData.ModifiedDate.ToShortDateString() + " " : " ";
                    }

                    /// <summary>
                    /// Value "0" shows the question detail panel and hides the dependency panel;
                    /// any other value does the reverse.
                    /// </summary>
                    protected void RbtnViewDetail_SelectedIndexChanged(object sender, System.EventArgs e) {
                        bool showDetail = RbtnViewDetail.SelectedValue == "0";
                        ((global::Anthem.Panel)RadDockableObject1.FindControl("PnlQuestionDeatil")).Visible = showDetail;
                        ((global::Anthem.Panel)RadDockableObject1.FindControl("PnlDep")).Visible = !showDetail;
                    }

                    /// <summary>
                    /// Writes the chosen visibility and today's date into the selected area
                    /// question. Only the session Form's copy changes; this handler writes nothing
                    /// to storage.
                    /// </summary>
                    protected void ImgBtnQuestionVisibilitySave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
                        if (AreaIndex == -1) {
                            return;
                        }
                        if (lstQuestion.SelectedItem != null) {
                            int index = Form[AreaIndex].GetQuestionIndex(lstQuestion.SelectedItem.Value);
                            if (index != -1) {
                                Form[AreaIndex][index].QuestionVisibilityCode = DrpVisibility.SelectedValue;
                                Form[AreaIndex][index].QuestionVisibilityDate = System.DateTime.Now.ToShortDateString();
                            }
                        }
                        BindData(false);
                    }
                }
            }
        }
    }
}

#pragma warning restore 1591
