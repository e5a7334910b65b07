/*
 * Records and browses events tied to a project in a SharePoint user control. It restores the
 * project, calling and concerning role and actor, event type and date choices, and shows logo
 * images. It lists matching events in GVEvents and saves new ones. Nearly every step branches on
 * ToolBoxSessionParameters.IsEnabled: when set, state is read from and written to
 * ToolBoxSessionParameters instances; otherwise it goes through the static SessionParameters,
 * whose numbered slots must be made current with SetCurrentValues before their properties are
 * read. Page_Load calls LoadMenus first to set identity, menu and logo state, then restores
 * selections, most of them on first load only. The role and event handlers store choices as
 * prefixed keys such as "Role_5", "User_12" or "EventType_7", which LoadEvents parses back into
 * the query filter, and spWeb, opened during the request, is disposed in Page_Unload.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.Mail;

using Microsoft.SharePoint;
using Microsoft.SharePoint.Administration;
using Microsoft.SharePoint.WebControls;

using Anthem;

using Transverse.Business.GenericBusiness;
using Transverse.DataAccess;
using Transverse.DataAccess.Security;
using Transverse.DataAccess.Rules;

using System.Xml.XPath;

namespace Modules.Projects.Controls
{
public partial class Modules_Projects_Controls_ToolBoxEventManagement : System.Web.UI.UserControl
{
    #region Page Declarations

    /// <summary>
    /// LoadMenus opens this web from the current site on every request with an authenticated user,
    /// and Page_Load opens it when it is still null. Page_Unload disposes it, so nothing may use it
    /// after unload.
    /// </summary>
    protected SPWeb spWeb;
    /// <summary>
    /// Relative help page with its anchor; LoadMenus appends it to PortalUrl in whichever session
    /// store is active to build HelpUrl.
    /// </summary>
    private const string _stringHelpUrl = "wssHelp/PortalParameter.htm#EditToolBoxEvent";

    #endregion

    #region Public Properties
    private string _PageUrl = string.Empty;
    public string PageUrl
    {
        get { return _PageUrl; }
        set { _PageUrl = value; }
    }

    #endregion

    #region event Handler

    /// <summary>
    /// Call an internal Function to load the combos objects from the application context
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void Page_Load(object sender, EventArgs e)
    {
        // Toolbox-mode state holder. It stays null when ToolBoxSessionParameters.IsEnabled is
        // false, and every later use sits behind the same IsEnabled check, so it is never
        // dereferenced in session mode.
        ToolBoxSessionParameters c_ToolBoxSessionDataManager = null;
        PSya_ExtendedParameters c_CurrentPSyaProjectParameters = null;
        PSya_ExtendedParameters c_CurrentPSyaResponsibleParameters = null;
        if (ToolBoxSessionParameters.IsEnabled)
            c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
        // LoadMenus has a single return statement, which returns true, so this body always runs.
        // It must run first because it sets AuthentifiedUserID and the other identity values that
        // the code below reads.
        if (LoadMenus())
        {
            if (ToolBoxSessionParameters.IsEnabled)
            {
                // The project is selected before anything else because the extended parameters
                // below parse DrpProject.SelectedValue. A negative ConcerningProject leaves the
                // selection as it is and enables the list for the user instead.
                if (c_ToolBoxSessionDataManager.ConcerningProject >= 0)
                    DataManager.SetSelectedValue(DrpProject, c_ToolBoxSessionDataManager.ConcerningProject, false);
                else
                    DrpProject.Enabled = true;
            }
            else
            {
                // Slot 15 must be made current before ConcerningTargetKey is read. A key like
                // "Project_42" loses its prefix and selects project 42; any key with another
                // prefix only enables the list.
                SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session15);
                if (SessionParameters.ConcerningTargetKey.StartsWith("Project_"))
                {
                    DataManager.SetSelectedValue(DrpProject, int.Parse(SessionParameters.ConcerningTargetKey.Replace("Project_", "")), false);
                }
                else
                    DrpProject.Enabled = true;
            }
            if (ToolBoxSessionParameters.IsEnabled)
            {
                // Extranet guests get no project parameters. Because of this, the project image
                // further down falls back to the user's own logo path instead.
                if (c_ToolBoxSessionDataManager.UserRole == (int)SecurityManager.DefaultAppRoles.ExtranetGuest)
                    c_CurrentPSyaProjectParameters = null;
                else
                    c_CurrentPSyaProjectParameters = ExtendedParametersManager.GetPSya_ExtendedParameters(Transverse.DataAccess.eTargetTypes.Project.ToString(), int.Parse(DrpProject.SelectedValue));
                // The user's parameters are always loaded, whatever the role, because both image
                // paths below may come from them.
                c_CurrentPSyaResponsibleParameters = ExtendedParametersManager.GetPSya_ExtendedParameters(Transverse.DataAccess.eTargetTypes.User.ToString(), c_ToolBoxSessionDataManager.AuthentifiedUserID);
            }
            else
            {
                if (SessionParameters.UserRole == (int)SecurityManager.DefaultAppRoles.ExtranetGuest)
                    c_CurrentPSyaProjectParameters = null;
                else
                    c_CurrentPSyaProjectParameters = ExtendedParametersManager.GetPSya_ExtendedParameters(Transverse.DataAccess.eTargetTypes.Project.ToString(), int.Parse(DrpProject.SelectedValue));
                // Same two loads in session mode, reading the user role and user ID from
                // SessionParameters instead of the toolbox holder.
                c_CurrentPSyaResponsibleParameters = ExtendedParametersManager.GetPSya_ExtendedParameters(Transverse.DataAccess.eTargetTypes.User.ToString(), SessionParameters.AuthentifiedUserID);
            }

            string c_creationpathResponsible = "";
            c_creationpathResponsible = c_CurrentPSyaResponsibleParameters.PortalPathLogoCharter;
            // The logo path is cut at its first three slashes, leaving only the file name that
            // serves as the list item title. For example, "a/b/c/logo.png" gives "b/c/logo.png",
            // then "c/logo.png", then "logo.png". When a slash is missing, IndexOf returns -1 and
            // Substring(0) keeps the string whole, so a bare "logo.png" passes through unchanged.
            int c_dirpathResponsible1 = c_creationpathResponsible.IndexOf(@"/");
            string c_aliasPhotoResponsible = c_creationpathResponsible.Substring(c_dirpathResponsible1 + 1);
            string c_photoPhotoResponsible = c_aliasPhotoResponsible.Substring(c_aliasPhotoResponsible.IndexOf(@"/") + 1);
            int c_dirpathResponsible = c_photoPhotoResponsible.IndexOf(@"/");
            string c_photoResponsible = c_photoPhotoResponsible.Substring(c_dirpathResponsible + 1);

            string c_urlPhotoProject = "";
            // With no project parameters, as for extranet guests, the user's logo path is used in
            // place of the project image path.
            if (c_CurrentPSyaProjectParameters != null)
            {
                 c_urlPhotoProject = c_CurrentPSyaProjectParameters.PortalPathLogoCharter;
            }
            else
            {
                c_urlPhotoProject = c_CurrentPSyaResponsibleParameters.PortalPathLogoCharter; 
            }
           
            string c_creationpathProject = "";
            c_creationpathProject = c_urlPhotoProject;
            // Same three-step trim as for the user's path above, applied to the project image
            // path.
            int c_dirpathProject1 = c_creationpathProject.IndexOf(@"/");
            string c_aliasPhotoProject = c_creationpathProject.Substring(c_dirpathProject1 + 1);
            string c_photoPhotoProject = c_aliasPhotoProject.Substring(c_aliasPhotoProject.IndexOf(@"/") + 1);
            int c_dirpathProject = c_photoPhotoProject.IndexOf(@"/");
            string c_photoProject = c_photoPhotoProject.Substring(c_dirpathProject + 1);

            // Reuses the web LoadMenus opened when spWeb is already set; a web opened here is
            // disposed in Page_Unload like the other.
            SPSite site = SPContext.Current.Site;
            if (spWeb == null)
                spWeb = site.OpenWeb();
            SPListItem c_SPListItem = null;
            SPListItemCollection c_SPListItemCollection = default(SPListItemCollection);

            // CAML equality match on Title. SecurityElement.Escape turns XML-special characters
            // such as & or < into entities, so a file name containing them cannot break the query
            // markup.
            string query = "<Query><Where><Eq><FieldRef Name='Title' /><Value Type='Text'>" + System.Security.SecurityElement.Escape(c_photoResponsible) + "</Value></Eq></Where></Query>";
            try
            {

                SPQuery spQuery = new SPQuery();
                spQuery.Query = query;
                // RowLimit 1 returns at most the first matching item. Index 0 below throws when
                // nothing matched, which sends control to the catch and its URL fallback.
                spQuery.RowLimit = 1;
                c_SPListItemCollection = SPContext.Current.Web.Lists["j29KMToRT54n24653hD6e5"].GetItems(spQuery);//Logo
                c_SPListItem = c_SPListItemCollection[0];

                // Get the picture document
                PSya_Photos c_photoResponsibleDocument = new PSya_Photos();
                // The file is read into PSya_Photos.Data and cast to a byte array. The bytes are
                // then embedded as a base64 PNG data URI, so the image travels inside the page
                // rather than as a separate request.
                c_photoResponsibleDocument.Data = SPContext.Current.Web.GetFile(c_SPListItem.Url);
                // Binding
                byte[] bytes = (byte[])c_photoResponsibleDocument.Data;
                string strPicture = System.Convert.ToBase64String(bytes);
                c_photoResponsibleDocument = null;
                c_photoResponsibleDocument = null;
                ImgProject.ImageUrl = @"data:image/png;base64," + strPicture;

            }
            catch (Exception ex)
            {
                // The fallback points the image at a server-relative URL built from the file name.
                // The site root has ServerRelativeUrl "/" (length 1), so "logo.png" becomes
                // "/logo.png"; a site such as "/sites/x" needs the separator added, giving
                // "/sites/x/logo.png".
                if (SPControl.GetContextSite(Context).ServerRelativeUrl.Length == 1)
                {
                    ImgProject.ImageUrl = SPControl.GetContextSite(Context).ServerRelativeUrl +c_photoResponsible;
                }
                else
                {
                    ImgProject.ImageUrl = SPControl.GetContextSite(Context).ServerRelativeUrl + @"/" + c_photoResponsible;
                }              
            }
      
            // The project logo is looked up the same way, with the same RowLimit, data URI and
            // server-relative fallback, and the result is written to the same ImgProject control.
            string query2 = "<Query><Where><Eq><FieldRef Name='Title' /><Value Type='Text'>" + System.Security.SecurityElement.Escape(c_photoProject) + "</Value></Eq></Where></Query>";

            try
            {
                SPQuery spQuery2 = new SPQuery();
                spQuery2.Query = query2;
                spQuery2.RowLimit = 1;
                c_SPListItemCollection = SPContext.Current.Web.Lists["j29KMToRT54n24653hD6e5"].GetItems(spQuery2);//Logo
                c_SPListItem = c_SPListItemCollection[0];

                // Get the picture document
                PSya_Photos c_photoProjectDocument2 = new PSya_Photos();
                c_photoProjectDocument2.Data = SPContext.Current.Web.GetFile(c_SPListItem.Url);
                // Binding
                byte[] bytes = (byte[])c_photoProjectDocument2.Data;
                string strPicture = System.Convert.ToBase64String(bytes);
                c_photoProjectDocument2 = null;
                c_photoProjectDocument2 = null;
                ImgProject.ImageUrl = @"data:image/png;base64," + strPicture;

            }
            catch (Exception ex)
            {
                if (SPControl.GetContextSite(Context).ServerRelativeUrl.Length == 1)
                {
                    ImgProject.ImageUrl = SPControl.GetContextSite(Context).ServerRelativeUrl + c_photoProject;
                }
                else
                {
                    ImgProject.ImageUrl = SPControl.GetContextSite(Context).ServerRelativeUrl + @"/" + c_photoProject;
                }            
            }      

            // ClientScriptManager emits a startup script only once per type and key. The repeated
            // registrations of this key throughout the control therefore add the call to
            // MyDesktopFunctionsOnLoad to the page only once.
            Page.ClientScript.RegisterStartupScript(this.GetType(), "MyDesktopFunctionsOnLoad", "<script type='text/javascript'>MyDesktopFunctionsOnLoad();</script>");

            // At this point a numeric project value enables the project list. The calling role is
            // only restored below when the list ends up disabled.
            if (DataManager.IsValidNumeric(DrpProject, false, false, false))
            {
                DrpProject.Enabled = true;
            }
            else
            {
                DrpProject.Enabled = false;
            }
            // With the project list disabled, the calling role comes from the toolbox store or
            // from slot 23's "Role_" key, where "Role_5" selects role 5. With the project list
            // enabled, the calling role list is locked instead.
            if (DrpProject.Enabled == false)
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    if (c_ToolBoxSessionDataManager.EventManagementCallingRole >= 0)
                        DataManager.SetSelectedValue(DrpCallingRole, c_ToolBoxSessionDataManager.EventManagementCallingRole, false);
                    else
                        DrpCallingRole.Enabled = true;
                }
                else
                {
                    SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session23);
                    if (SessionParameters.EventManagementPanelCallingRole.StartsWith("Role_"))
                    {
                        DataManager.SetSelectedValue(DrpCallingRole, int.Parse(SessionParameters.EventManagementPanelCallingRole.Replace("Role_", "")), false);
                    }
                    else
                        DrpCallingRole.Enabled = true;
                }


                // After restoring, a numeric calling role locks its list, while a non-numeric one
                // leaves the list open for the user to choose.
                if (DataManager.IsValidNumeric(DrpCallingRole, false, false, false))
                {
                    DrpCallingRole.Enabled = false;
                }
                else
                {
                    DrpCallingRole.Enabled = true;
                }
            }
            else
            {
                DrpCallingRole.Enabled = false;
            }
            if (ToolBoxSessionParameters.IsEnabled)
            {
                // In toolbox mode, a project-type event board reference selects DrpCallingRole by
                // EventBoardReferenceKey. In session mode, slot 2's ConcerningTargetKey supplies a
                // "Role_" key; any other value opens the list.
                if (c_ToolBoxSessionDataManager.EventBoardReferenceType == PTR_DataAccess.C_LOG_LABEL_REFERENCE_TYPE_PROJECT)
                    DataManager.SetSelectedValue(DrpCallingRole, c_ToolBoxSessionDataManager.EventBoardReferenceKey, false);
                else
                    DrpCallingRole.Enabled = true;
            }
            else
            {
                SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session2);
                if (SessionParameters.ConcerningTargetKey.StartsWith("Role_"))
                {
                    DataManager.SetSelectedValue(DrpCallingRole, int.Parse(SessionParameters.ConcerningTargetKey.Replace("Role_", "")), false);
                }
                else
                    DrpCallingRole.Enabled = true;
            }

            if (ToolBoxSessionParameters.IsEnabled)
            {
                // The concerning actor is restored the same way from the toolbox store or from
                // slot 3. A numeric value then locks its list.
                if (c_ToolBoxSessionDataManager.ConcerningActor >= 0)
                    DataManager.SetSelectedValue(DrpConcerningActor, c_ToolBoxSessionDataManager.ConcerningActor, false);
                else
                    DrpConcerningActor.Enabled = true;
            }
            else
            {
                SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session3);
                if (SessionParameters.ConcerningTargetKey.StartsWith("Role_"))
                {
                    DataManager.SetSelectedValue(DrpConcerningActor, int.Parse(SessionParameters.ConcerningTargetKey.Replace("Role_", "")), false);
                }
                else
                    DrpConcerningActor.Enabled = true;
            }

            if (DataManager.IsValidNumeric(DrpConcerningActor, false, false, false))
            {
                DrpConcerningActor.Enabled = false;
            }
            else
            {
                DrpConcerningActor.Enabled = true;
            }

          
			
            // The project selection is applied again, from the toolbox store or slot 1. This time
            // a numeric value locks the project list, so the enable made earlier is reversed for
            // any valid project.
            if (ToolBoxSessionParameters.IsEnabled)
            {
                if (c_ToolBoxSessionDataManager.ConcerningProject >= 0)
                    DataManager.SetSelectedValue(DrpProject, c_ToolBoxSessionDataManager.ConcerningProject, false);
                else
                    DrpProject.Enabled = true;
            }
            else
            {
                SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session1);
                if (SessionParameters.ConcerningTargetKey.StartsWith("Project_"))
                {
                    DataManager.SetSelectedValue(DrpProject, int.Parse(SessionParameters.ConcerningTargetKey.Replace("Project_", "")), false);
                }
                else
                    DrpProject.Enabled = true;
            }
            
            if (DataManager.IsValidNumeric(DrpProject, false, false, false))
            {
                DrpProject.Enabled = false;
            }
            else
            {
                DrpProject.Enabled = true;
            }

            // Everything inside the IsPostBack guards runs only on first load, so values the user
            // changed are not overwritten by stored ones on postback.
            if (!Page.IsPostBack)
            {
                Referential c_Referential = new Referential();
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    // A null stored first date means the server's date from
                    // Referential.GetServerDate is used; otherwise the stored date is unboxed.
                    if (c_ToolBoxSessionDataManager.EventBoardFirstDate == null)
                        DTPEventDate.SelectedDate = c_Referential.GetServerDate();
                    else
                        DTPEventDate.SelectedDate = (DateTime)c_ToolBoxSessionDataManager.EventBoardFirstDate;
                }
                else
                {
                    // Slot 21 holds the first date. When that date is null, the server date is
                    // used here too.
                    SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session21);
                    if (SessionParameters.EventManagementPanelFirstDate != null)
                    {
                        DTPEventDate.SelectedDate = SessionParameters.EventManagementPanelFirstDate;
                    }
                    else
                        DTPEventDate.SelectedDate = c_Referential.GetServerDate();

                }
                c_Referential = null;
            }

            if (!Page.IsPostBack) 
            {


                // A non-negative stored first event type selects DrpEvent. The toolbox first event
                // key is then copied into SessionParameters so that code reading the session store
                // sees the same key.
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    if (c_ToolBoxSessionDataManager.EventBoardFirstEventType >= 0)
                        DataManager.SetSelectedValue(DrpEvent, c_ToolBoxSessionDataManager.EventBoardFirstEventType, false);
                    SessionParameters.EventManagementPanelFirstEventKey = c_ToolBoxSessionDataManager.EventBoardFirstEvent;
                }
                else
                {
                    // Slot 20 keys look like "EventType_7", which selects event type 7. Keys with
                    // any other prefix leave DrpEvent untouched.
                    SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session20);
                    if (SessionParameters.EventManagementPanelFirstEventKey.StartsWith("EventType_"))
                    {
                        DataManager.SetSelectedValue(DrpEvent, int.Parse(
                                                        SessionParameters.EventManagementPanelFirstEventKey.Replace("EventType_", "")), false);
                    }
                }
            }

            if (!Page.IsPostBack) 
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    
                    // The stored calling role is selected, then the role list is loaded with
                    // DrpCallingRole_OnSelectedIndexChanged as its change handler. Next the stored
                    // actor is selected and the selected role's users are loaded. int.Parse throws
                    // here if the role list ends with a non-numeric value.
                    if (c_ToolBoxSessionDataManager.EventBoardFirstCallingRole >= 0)
                        DataManager.SetSelectedValue(DrpCallingRole, c_ToolBoxSessionDataManager.EventBoardFirstCallingRole, false);
                    RolesManager.LoadRolesByApp(DrpCallingRole, new AnthemEventHandler(DrpCallingRole_OnSelectedIndexChanged));
                    if (c_ToolBoxSessionDataManager.EventBoardFirstCallingActor >= 0)
                        DataManager.SetSelectedValue(DrpCallingActor, c_ToolBoxSessionDataManager.EventBoardFirstCallingActor, false);
                    UsersManager.LoadRoleUsers(DrpCallingActor, int.Parse(DrpCallingRole.SelectedValue));
                }
                else
                {
                    SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session23);
                    if (SessionParameters.EventManagementPanelCallingRole.StartsWith("Role_"))
                    {
                        DataManager.SetSelectedValue(DrpCallingRole, int.Parse(SessionParameters.EventManagementPanelCallingRole.Replace("Role_", "")), false);
                        RolesManager.LoadRolesByApp(DrpCallingRole, new AnthemEventHandler(DrpCallingRole_OnSelectedIndexChanged));
                        // The user-target check is made against slot 23's TargetsCouple, which was
                        // made current just above.
                        if (SessionParameters.TargetsCouple == SessionParameters.CurrentTargetType.TargetUser)
                        {
                            DataManager.SetSelectedValue(DrpCallingRole, int.Parse(SessionParameters.EventManagementPanelCallingActor.Replace("User_", "")), false);
                        }

                    }
                    else
                    {
                        // Without a stored role, a default is chosen from the user's role.
                        // Administrator or Administrator_Ref map to SolutionProvider,
                        // ExtranetGuest maps to Partner, and every other role maps to
                        // Administrator.
                        int c_intCallingRole = 0;
                        if ((SessionParameters.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator)
                                || (SessionParameters.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator_Ref))
                            c_intCallingRole = (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.SolutionProvider;
                        else
                            if (SessionParameters.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.ExtranetGuest)
                                c_intCallingRole = (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Partner;
                            else
                                c_intCallingRole = (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator;
                        DataManager.SetSelectedValue(DrpCallingRole, c_intCallingRole, false);
                        RolesManager.LoadRolesByApp(DrpCallingRole, new AnthemEventHandler(DrpCallingRole_OnSelectedIndexChanged));
                        if (SessionParameters.TargetsCouple == SessionParameters.CurrentTargetType.TargetUser)
                        {
                            DataManager.SetSelectedValue(DrpCallingRole, SessionParameters.AuthentifiedUserID, false);
                        }
                    }
                }

                // A numeric calling role locks the role list, and only then is the calling actor
                // restored. An open role list disables the actor list until a role is chosen.
                if (DataManager.IsValidNumeric(DrpCallingRole, false, false, false))
                {
                    DrpCallingRole.Enabled = false;
                }
                else
                {
                    DrpCallingRole.Enabled = true;
                }

                if (DrpCallingRole.Enabled == false)
                {
                    if (ToolBoxSessionParameters.IsEnabled)
                    {

                        // Toolbox mode restores the actor only for a non-negative stored key; a
                        // negative key keeps whatever LoadRoleUsers selected.
                        if (c_ToolBoxSessionDataManager.EventBoardFirstCallingActor >= 0)
                        {
                            DataManager.SetSelectedValue(DrpCallingActor, c_ToolBoxSessionDataManager.EventBoardFirstCallingActor, false);
                        }
                    }
                    else
                    {
                        // Actor keys look like "User_12", which gives 12. Keys with other prefixes
                        // leave the current selection as is.
                        if (SessionParameters.EventManagementPanelCallingActor.StartsWith("User_"))
                        {
                            DataManager.SetSelectedValue(DrpCallingActor, int.Parse(
                                                            SessionParameters.EventManagementPanelCallingActor.Replace("User_", "")), false);
                        }
                    }
                }
                else
                {
                    DrpCallingActor.Enabled = false;
                }
            }

            if (!Page.IsPostBack) 
            {

                // The concerning side repeats the calling side's flow, using slot 2 and
                // DrpConcerningRole_OnSelectedIndexChanged as the role list's handler.
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    if (c_ToolBoxSessionDataManager.EventBoardFirstConcerningRole >= 0)
                        DataManager.SetSelectedValue(DrpConcerningRole, c_ToolBoxSessionDataManager.EventBoardFirstConcerningRole, false);
                    RolesManager.LoadRolesByApp(DrpConcerningRole, new AnthemEventHandler(DrpConcerningRole_OnSelectedIndexChanged));
                    if (c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor >= 0)
                        DataManager.SetSelectedValue(DrpConcerningActor, c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor, false);
                    UsersManager.LoadRoleUsers(DrpConcerningActor, int.Parse(DrpConcerningRole.SelectedValue));
                }
                else
                {
                    SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session2);
                    if (SessionParameters.EventManagementPanelConcerningRole.StartsWith("Role_"))
                    {
                        DataManager.SetSelectedValue(DrpConcerningRole, int.Parse(SessionParameters.EventManagementPanelConcerningRole.Replace("Role_", "")), false);
                        RolesManager.LoadRolesByApp(DrpConcerningRole, new AnthemEventHandler(DrpConcerningRole_OnSelectedIndexChanged));
                        if (SessionParameters.EventManagementPanelConcerningActor.StartsWith("User_"))
                        {
                            DataManager.SetSelectedValue(DrpConcerningRole, int.Parse(SessionParameters.EventManagementPanelConcerningActor.Replace("User_", "")), false);
                        }

                    }
                    else
                    {
                        // Same default mapping as for the calling role: administrators get
                        // SolutionProvider, extranet guests get Partner, and all others get
                        // Administrator.
                        int c_intConcerningRole = 0;
                        if ((SessionParameters.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator)
                                || (SessionParameters.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator_Ref))
                            c_intConcerningRole = (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.SolutionProvider;
                        else
                            if (SessionParameters.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.ExtranetGuest)
                                c_intConcerningRole = (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Partner;
                            else
                                c_intConcerningRole = (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator;
                        DataManager.SetSelectedValue(DrpConcerningRole, c_intConcerningRole, false);
                        RolesManager.LoadRolesByApp(DrpConcerningRole, new AnthemEventHandler(DrpConcerningRole_OnSelectedIndexChanged));
                        if (SessionParameters.TargetsCouple == SessionParameters.CurrentTargetType.TargetUser)
                        {
                            DataManager.SetSelectedValue(DrpConcerningRole, SessionParameters.AuthentifiedUserID, false);
                        }
                    }
                }

                // A numeric concerning role locks its list and restores the concerning actor from
                // "User_" keys; otherwise the actor list is disabled.
                if (DataManager.IsValidNumeric(DrpConcerningRole, false, false, false))
                {
                    DrpConcerningRole.Enabled = false;
                }
                else
                {
                    DrpConcerningRole.Enabled = true;
                }
                if (DrpConcerningRole.Enabled == false)
                {
                    if (ToolBoxSessionParameters.IsEnabled)
                    {
                        
                            if (c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor >= 0)
                            {
                                DataManager.SetSelectedValue(DrpConcerningActor, c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor, false);
                            }
                    }
                    else
                    {
                        if (SessionParameters.EventManagementPanelConcerningActor.StartsWith("User_"))
                        {
                            DataManager.SetSelectedValue(DrpConcerningActor, int.Parse(
                                                            SessionParameters.EventManagementPanelConcerningActor.Replace("User_", "")), false);
                        }
                    }
                }
                else
                {
                    DrpConcerningActor.Enabled = false;
                }
            }

            // Re-evaluates the calling role lock once the concerning side has run, using the same
            // numeric test as before.
            if (!Page.IsPostBack) {
                if (DataManager.IsValidNumeric(DrpCallingRole, false, false, false))
                {
                    DrpCallingRole.Enabled = false;
                }
                else
                {
                    DrpCallingRole.Enabled = true;
                }
            }

            if (!Page.IsPostBack) 
            {
                // The category list is rebuilt on first load with four fixed entries: an empty one
                // with value 0, and Niveau 1 to 3 with values 1 to 3. Value 0 is selected, so a
                // save without a choice sends category 0 to Fill.
                DrpCategory.Items.Clear();
                ListItem c_CategoryEmpty = new ListItem();
                c_CategoryEmpty.Text = "";
                c_CategoryEmpty.Value = "0";
                DrpCategory.Items.Add(c_CategoryEmpty);
                ListItem c_Category1 = new ListItem();
                c_Category1.Text = "Niveau 1";
                c_Category1.Value = "1";
                DrpCategory.Items.Add(c_Category1);
                ListItem c_Category2 = new ListItem();
                c_Category2.Text = "Niveau 2";
                c_Category2.Value = "2";
                DrpCategory.Items.Add(c_Category2);
                ListItem c_Category3 = new ListItem();
                c_Category3.Text = "Niveau 3";
                c_Category3.Value = "3";
                DrpCategory.Items.Add(c_Category3);
                DataManager.SetSelectedValue(DrpCategory, 0, false);
            }

            Referential c_Referential1 = null;
            if (!Page.IsPostBack) 
            {
                // This block runs after the first-date block, so the date it writes is the one
                // DTPEventDate keeps. In toolbox mode it always writes, using the server date when
                // no second date is stored. In session mode it writes only when slot 8 holds a
                // second date.
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    c_Referential1 = new Referential();
                    if (c_ToolBoxSessionDataManager.EventBoardSecondDate == null)
                        DTPEventDate.SelectedDate = c_Referential1.GetServerDate();
                    else
                        DTPEventDate.SelectedDate = (DateTime)c_ToolBoxSessionDataManager.EventBoardSecondDate;
                }
                else
                {
                    SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session8);
                    if (SessionParameters.EventManagementPanelSecondDate != null)
                    {
                        DTPEventDate.SelectedDate = SessionParameters.EventManagementPanelSecondDate;
                    }
                }
            }

            if (!Page.IsPostBack)
            {

                if (ToolBoxSessionParameters.IsEnabled)
                {
                    // The second event type and key are applied, then cleared and written back
                    // with ReferentialEvent.SaveSession. The pending second event is thus used on
                    // this load only and is not applied again on a later first load.
                    if (c_ToolBoxSessionDataManager.EventBoardSecondEventType >= 0)
                        DataManager.SetSelectedValue(DrpEvent, c_ToolBoxSessionDataManager.EventBoardSecondEventType, false);
                    SessionParameters.EventManagementPanelSecondEventKey = c_ToolBoxSessionDataManager.EventBoardSecondEvent;
                    c_ToolBoxSessionDataManager.EventBoardSecondEvent = "";
                    c_ToolBoxSessionDataManager.EventBoardSecondEventType = 0;
                    c_ToolBoxSessionDataManager.EventBoardSecondEventChildKey = 0;
                    ReferentialEvent.SaveSession(c_ToolBoxSessionDataManager);
                }
                else
                {
                    // Slot 22 is used once in the same way: an "EventType_" key selects the event,
                    // then the key is reset to CurrentKeyUndefined and the type and child key are
                    // reset to 0.
                    SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session22);
                    if (SessionParameters.EventManagementPanelSecondEventKey.StartsWith("EventType_"))
                    {
                        DataManager.SetSelectedValue(DrpEvent, int.Parse(
                                                        SessionParameters.EventManagementPanelSecondEventKey.Replace("EventType_", "")), false);
                    }
                    SessionParameters.EventManagementPanelSecondEventKey = SessionParameters.CurrentKeyUndefined;
                    SessionParameters.EventManagementPanelSecondEventType = 0;
                    SessionParameters.EventManagementPanelSecondEventChildKey = 0;
                }
            }
        }
    }

    /// <summary>
    /// Disposes the web that LoadMenus or Page_Load opened for this request.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void Page_Unload(object sender, EventArgs e)
    {
        // Disposes the web opened during this request. Unload runs after rendering, so every use
        // of spWeb falls before this point.
        if (spWeb != null)
            spWeb.Dispose();
    }
    #endregion

    #region Browser Events Handlers

    protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
    {
    }

    /// <summary>
    /// Call an internal Function to select Grid first rows.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
    {
		// An empty grid is left alone. Otherwise the selection is cleared before SelectRow, which
		// raises GVEvents_SelectedIndexChanging for row 0 to restyle the rows and show the event
		// detail.
		if (GVEvents.Rows.Count >= 1)
        {
            this.GVEvents.SelectedIndex = -1;
            this.GVEvents.SelectRow( 0);
        }
    }

    /// <summary>
    /// Call an internal Function to select Grid last rows.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
    {
        // Selects the last row at index Rows.Count - 1; with 7 rows, that is row 6.
        this.GVEvents.SelectRow(GVEvents.Rows.Count - 1);
    }


    /// <summary>
    /// Call an internal Function to decrement Grid row
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
    {
        if (GVEvents.Rows.Count >= 1)
        {
            // Steps back one row and stays on row 0 at the top. From index 3 it selects 2, and
            // from 0, or from -1 when nothing is selected, it selects 0.
            int c_intCurrentIndex = GVEvents.SelectedIndex;
            this.GVEvents.SelectedIndex = -1;
            if (c_intCurrentIndex >= 1)
            {
                this.GVEvents.SelectRow(c_intCurrentIndex - 1);
            }
            else
            {
                this.GVEvents.SelectRow(0);
            }
        }

    }

    /// <summary>
    /// Call an internal Function to increment Grid row
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
    {
        if (GVEvents.Rows.Count >= 1)
        {
            // Steps forward and wraps around. With 5 rows, index 2 moves to 3, the last index 4
            // wraps to 0, and -1 (nothing selected) moves to row 0.
            int c_intCurrentIndex = GVEvents.SelectedIndex;
            this.GVEvents.SelectedIndex = -1;
            if (c_intCurrentIndex < GVEvents.Rows.Count - 1)
            {
                this.GVEvents.SelectRow(c_intCurrentIndex + 1);
            }
            else
            {
                this.GVEvents.SelectRow(0);
            }
        }
    }

    /// <summary>
    /// Call an internal Function to set the selected project value from the application context
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void DrpProject_SelectedIndexChanged(object sender, EventArgs e)
    {
        // The user role is read from whichever store is active; only non-guest users fetch the
        // project's extended parameters.
        int c_intUserRole = 0;
        if (ToolBoxSessionParameters.IsEnabled)
        {
            ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
            c_intUserRole = c_ToolBoxSessionDataManager.UserRole;
            c_ToolBoxSessionDataManager = null;
        }
        else
        {
            c_intUserRole = SessionParameters.UserRole;
        }
        if (c_intUserRole == (int)SecurityManager.DefaultAppRoles.ExtranetGuest)
        {
            
        }
        else
        {
            PSya_ExtendedParameters c_CurrentPSyaParameters = ExtendedParametersManager.GetPSya_ExtendedParameters(Transverse.DataAccess.eTargetTypes.Project.ToString(), int.Parse(DrpProject.SelectedValue));
            
        }
        // A project change resets the date to the server date and reloads the grid, which reads
        // the project key from the active store.
        Referential c_Referential = new Referential();
        DTPEventDate.SelectedDate = c_Referential.GetServerDate();
        c_Referential = null;
        LoadEvents();
        if (ToolBoxSessionParameters.IsEnabled)
        {
            ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                // In toolbox mode, an administrator's calling role is reset to SolutionProvider
                // and the role list is reloaded with the same change handler.
                if ((c_ToolBoxSessionDataManager.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator)
                    || (c_ToolBoxSessionDataManager.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator_Ref))
                {
                    int c_intCallingRole = 0;
                    c_intCallingRole = (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.SolutionProvider;
                DataManager.SetSelectedValue(DrpCallingRole, c_intCallingRole, false);
                RolesManager.LoadRolesByApp(DrpCallingRole, new AnthemEventHandler(DrpCallingRole_OnSelectedIndexChanged));
				}
            c_ToolBoxSessionDataManager = null;
        }
	 }

    /// <summary>
    /// Handle internal event to initialize calling actors list.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void DrpCallingRole_SelectedIndexChanged(object sender, EventArgs e)
    {
        if (DataManager.IsValidNumeric(DrpCallingRole, false, false, false))
        {
            // Role 0 and Developper mean the user acts as themself. Both stores then record the
            // authenticated user's ID for the role and actor, and the actor list is cleared and
            // refilled with every Authorized user rather than the members of one role.
            if ((int.Parse(DrpCallingRole.SelectedValue) == 0)
                || (int.Parse(DrpCallingRole.SelectedValue) == ((int)SecurityManager.DefaultAppRoles.Developper)))
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                    c_ToolBoxSessionDataManager.EventBoardFirstCallingRole = c_ToolBoxSessionDataManager.AuthentifiedUserID;
                    c_ToolBoxSessionDataManager.EventBoardFirstCallingActor = c_ToolBoxSessionDataManager.AuthentifiedUserID;
                    c_ToolBoxSessionDataManager = null;
                }
                    else
                {
                    // The session keys are the TargetUser value's string, an underscore and the
                    // user ID. LoadEvents reads the calling actor from the digits after the last
                    // underscore, so this form parses the same as "User_12".
                    SessionParameters.EventManagementPanelCallingRole = SessionParameters.CurrentTargetType.TargetUser.ToString() + "_" + SessionParameters.AuthentifiedUserID.ToString();
                    SessionParameters.EventManagementPanelCallingActor = SessionParameters.CurrentTargetType.TargetUser.ToString() + "_" + SessionParameters.AuthentifiedUserID.ToString();
                }
                // The actor list is cleared and bound before LoadUsersByRole fills it, so no items
                // from the previous role remain.
                DrpCallingActor.Items.Clear();
                DrpCallingActor.DataBind();
                UsersManager.LoadUsersByRole(DrpCallingActor, PortalSecurity.eRoleTypes.Authorized);
            }
            else
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                    // The actor value is read before LoadRoleUsers refills the list below, so it
                    // is the actor that was selected under the previous role.
                    c_ToolBoxSessionDataManager.EventBoardFirstCallingRole = int.Parse(DrpCallingRole.SelectedValue);
                    c_ToolBoxSessionDataManager.EventBoardFirstCallingActor = int.Parse(DrpCallingActor.SelectedValue);
                    c_ToolBoxSessionDataManager = null;
                }
                else
                {
                    // Session keys take the form "Role_5" and "User_12", matching the prefixes
                    // that Page_Load and LoadEvents strip.
                    SessionParameters.EventManagementPanelCallingRole = "Role_" + DrpCallingRole.SelectedValue;
                    SessionParameters.EventManagementPanelCallingActor = "User_" + DrpCallingActor.SelectedValue;
                }
                // Refills the actor list with the users of the newly selected role.
                UsersManager.LoadRoleUsers(DrpCallingActor, int.Parse(DrpCallingRole.SelectedValue));
            }
        }
    }

    /// <summary>
    /// Handle internal event to initialize calling actors list.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void DrpCallingRole_OnSelectedIndexChanged(object sender, EventArgs e)
    {
        // The body matches DrpCallingRole_SelectedIndexChanged. This is the handler passed to
        // RolesManager.LoadRolesByApp, so changes must be made to both methods together.
        if (DataManager.IsValidNumeric(DrpCallingRole, false, false, false))
        {
            if ((int.Parse(DrpCallingRole.SelectedValue) == 0)
                || (int.Parse(DrpCallingRole.SelectedValue) == ((int)SecurityManager.DefaultAppRoles.Developper)))
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                    c_ToolBoxSessionDataManager.EventBoardFirstCallingRole = c_ToolBoxSessionDataManager.AuthentifiedUserID;
                    c_ToolBoxSessionDataManager.EventBoardFirstCallingActor = c_ToolBoxSessionDataManager.AuthentifiedUserID;
                    c_ToolBoxSessionDataManager = null;
                }
                else
                {
                    SessionParameters.EventManagementPanelCallingRole = SessionParameters.CurrentTargetType.TargetUser.ToString() + "_" + SessionParameters.AuthentifiedUserID.ToString();
                    SessionParameters.EventManagementPanelCallingActor = SessionParameters.CurrentTargetType.TargetUser.ToString() + "_" + SessionParameters.AuthentifiedUserID.ToString();
                }
                DrpCallingActor.Items.Clear();
                DrpCallingActor.DataBind();
                UsersManager.LoadUsersByRole(DrpCallingActor, PortalSecurity.eRoleTypes.Authorized);
            }
            else
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                    c_ToolBoxSessionDataManager.EventBoardFirstCallingRole = int.Parse(DrpCallingRole.SelectedValue);
                    c_ToolBoxSessionDataManager.EventBoardFirstCallingActor = int.Parse(DrpCallingActor.SelectedValue);
                    c_ToolBoxSessionDataManager = null;
                }
                else
                {
                    SessionParameters.EventManagementPanelCallingRole = "Role_" + DrpCallingRole.SelectedValue;
                    SessionParameters.EventManagementPanelCallingActor = "User_" + DrpCallingActor.SelectedValue;
                }
                UsersManager.LoadRoleUsers(DrpCallingActor, int.Parse(DrpCallingRole.SelectedValue));
            }
        }
    }

    /// <summary>
    /// Handle internal event to initialize concerning actors list.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void DrpConcerningRole_SelectedIndexChanged(object sender, EventArgs e)
    {
        if (DataManager.IsValidNumeric(DrpConcerningRole, false, false, false))
        {
            // The concerning side follows the same rules: role 0 or Developper stores the user's
            // own ID and loads all Authorized users; any other role stores "Role_" and "User_"
            // keys and loads that role's users.
            if ((int.Parse(DrpConcerningRole.SelectedValue) == 0)
                || (int.Parse(DrpConcerningRole.SelectedValue) == ((int)SecurityManager.DefaultAppRoles.Developper)))
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                    c_ToolBoxSessionDataManager.EventBoardFirstConcerningRole = c_ToolBoxSessionDataManager.AuthentifiedUserID;
                    c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor = c_ToolBoxSessionDataManager.AuthentifiedUserID;
                    c_ToolBoxSessionDataManager = null;
                }
                else
                {
                    SessionParameters.EventManagementPanelConcerningRole = SessionParameters.CurrentTargetType.TargetUser.ToString() + "_" + SessionParameters.AuthentifiedUserID.ToString();
                    SessionParameters.EventManagementPanelConcerningActor = SessionParameters.CurrentTargetType.TargetUser.ToString() + "_" + SessionParameters.AuthentifiedUserID.ToString();
                }
                DrpConcerningActor.Items.Clear();
                DrpConcerningActor.DataBind();
                UsersManager.LoadUsersByRole(DrpConcerningActor, PortalSecurity.eRoleTypes.Authorized);
            }
            else
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                    // As on the calling side, the actor value stored here is the one selected
                    // before LoadRoleUsers refills the list.
                    c_ToolBoxSessionDataManager.EventBoardFirstConcerningRole = int.Parse(DrpConcerningRole.SelectedValue);
                    c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor = int.Parse(DrpConcerningActor.SelectedValue);
                    c_ToolBoxSessionDataManager = null;
                }
                else
                {
                    SessionParameters.EventManagementPanelConcerningRole = "Role_" + DrpConcerningRole.SelectedValue;
                    SessionParameters.EventManagementPanelConcerningActor = "User_" + DrpConcerningActor.SelectedValue;
                }
                UsersManager.LoadRoleUsers(DrpConcerningActor, int.Parse(DrpConcerningRole.SelectedValue));
            }
        }
    }

    /// <summary>
    /// Handle internal event to initialize concerning actors list.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void DrpConcerningRole_OnSelectedIndexChanged(object sender, EventArgs e)
    {
        if (DataManager.IsValidNumeric(DrpConcerningRole, false, false, false))
        {
            // The body matches DrpConcerningRole_SelectedIndexChanged, and this is the handler
            // handed to LoadRolesByApp for the concerning role list.
            if ((int.Parse(DrpConcerningRole.SelectedValue) == 0)
                || (int.Parse(DrpConcerningRole.SelectedValue) == ((int)SecurityManager.DefaultAppRoles.Developper)))
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                    c_ToolBoxSessionDataManager.EventBoardFirstConcerningRole = c_ToolBoxSessionDataManager.AuthentifiedUserID;
                    c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor = c_ToolBoxSessionDataManager.AuthentifiedUserID;
                    c_ToolBoxSessionDataManager = null;
                }
                else
                {
                    SessionParameters.EventManagementPanelConcerningRole = SessionParameters.CurrentTargetType.TargetUser.ToString() + "_" + SessionParameters.AuthentifiedUserID.ToString();
                    SessionParameters.EventManagementPanelConcerningActor = SessionParameters.CurrentTargetType.TargetUser.ToString() + "_" + SessionParameters.AuthentifiedUserID.ToString();
                }
                DrpConcerningActor.Items.Clear();
                DrpConcerningActor.DataBind();
                UsersManager.LoadUsersByRole(DrpConcerningActor, PortalSecurity.eRoleTypes.Authorized);
            }
            else
            {
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                    c_ToolBoxSessionDataManager.EventBoardFirstConcerningRole = int.Parse(DrpConcerningRole.SelectedValue);
                    c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor = int.Parse(DrpConcerningActor.SelectedValue);
                    c_ToolBoxSessionDataManager = null;
                }
                else
                {
                    SessionParameters.EventManagementPanelConcerningRole = "Role_" + DrpConcerningRole.SelectedValue;
                    SessionParameters.EventManagementPanelConcerningActor = "User_" + DrpConcerningActor.SelectedValue;
                }
                UsersManager.LoadRoleUsers(DrpConcerningActor, int.Parse(DrpConcerningRole.SelectedValue));
            }
        }
    }

    /// <summary>
    /// Call an internal Function to Initialize events context list.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void DrpEvent_SelectedIndexChanged(object sender, EventArgs e)
    {
        if (ToolBoxSessionParameters.IsEnabled)
        {
            ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
            // Stores the chosen event type as an int in toolbox mode, and as "EventType_<value>"
            // plus the int in session mode. LoadEvents reads this back to filter the grid;
            // int.Parse throws on an empty selection.
            c_ToolBoxSessionDataManager.EventBoardFirstEventType = int.Parse(DrpEvent.SelectedValue);
            c_ToolBoxSessionDataManager = null;
        }
        else
        {
            SessionParameters.EventManagementPanelFirstEventKey = "EventType_" + DrpEvent.SelectedValue;
            SessionParameters.EventManagementPanelFirstEventType = int.Parse(DrpEvent.SelectedValue);
        }
        LoadEvents();
    }

    /// <summary>
    /// Call an internal Function to Initialize events context list.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void ImgBtnFilter1_Click(object sender, EventArgs e)
    {
        // The filter button reloads the grid, and LoadEvents rebuilds the filter string from the
        // current filter text boxes.
        LoadEvents();
    }

    /// <summary>
    /// Call an internal Function to Save event in the Events Communication Board
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
    {
        // An event is filled only when a project is known: ConcerningProject >= 0 in toolbox mode,
        // or a "Project_" key in session mode, where "Project_42" supplies "42". When no project
        // is known, neither Fill nor Save runs, and the form is still reset below.
        ReferentialEvent c_CurrentReferentialEvent = new ReferentialEvent();
        if (ToolBoxSessionParameters.IsEnabled)
        {
            ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
            // Fill receives, in order: the module type, the project key as text, the chosen date,
            // calling role and actor, concerning role and actor, event type, the author's user ID,
            // an empty string, the comment, the category and the current time. Each int.Parse
            // throws if its list has no numeric selection.
            if (c_ToolBoxSessionDataManager.ConcerningProject >= 0)
                c_CurrentReferentialEvent.Fill(Transverse.DataAccess.referential.ModuleTypes.debug.ToString()
                                            , c_ToolBoxSessionDataManager.ConcerningProject.ToString()
                                            , DTPEventDate.SelectedDate
                                            , int.Parse(DrpCallingRole.SelectedValue)
                                            , int.Parse(DrpCallingActor.SelectedValue)
                                             , int.Parse(DrpConcerningRole.SelectedValue)
                                            , int.Parse(DrpConcerningActor.SelectedValue)
                                            , int.Parse(DrpEvent.SelectedValue)
                                            , c_ToolBoxSessionDataManager.AuthentifiedUserID
                                            , ""
                                            , TxtComment.Text
                                            , int.Parse(DrpCategory.SelectedValue)
                                            , DateTime.Now);
            c_ToolBoxSessionDataManager = null;
        }
        else
        {
            if (SessionParameters.ConcerningTargetKey.StartsWith("Project_"))
                c_CurrentReferentialEvent.Fill(Transverse.DataAccess.referential.ModuleTypes.debug.ToString()
                                            , SessionParameters.ConcerningTargetKey.Replace("Project_", "")
                                            , DTPEventDate.SelectedDate
                                            , int.Parse(DrpCallingRole.SelectedValue)
                                            , int.Parse(DrpCallingActor.SelectedValue)
                                             , int.Parse(DrpConcerningRole.SelectedValue)
                                            , int.Parse(DrpConcerningActor.SelectedValue)
                                            , int.Parse(DrpEvent.SelectedValue)
                                            , SessionParameters.AuthentifiedUserID
                                            , ""
                                            , TxtComment.Text
                                            , int.Parse(DrpCategory.SelectedValue)
                                            , DateTime.Now);

        }

        if (ToolBoxSessionParameters.IsEnabled)
        {
            ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
            if (c_ToolBoxSessionDataManager.ConcerningProject >= 0)
            {
                // A failed save returns at once, so the entered values stay in the form and the
                // reset below is skipped.
                if (!ReferentialEvent.Save(c_CurrentReferentialEvent, c_ToolBoxSessionDataManager))
                {
                    return;

                }
            }
            c_ToolBoxSessionDataManager = null;
        }
        else
        {
            // In session mode, the second event key is set to "New" before saving; Page_Load
            // clears that key again on a later first load.
            SessionParameters.EventManagementPanelSecondEventKey = "New";
            if (SessionParameters.ConcerningTargetKey.StartsWith("Project_"))
            {
                if (!ReferentialEvent.Save(c_CurrentReferentialEvent, SessionParameters.ConcerningTargetKey.Replace("Project_", "")))
                {
                    return;

                }
            }
        }
                // The grid is reloaded after saving and again below once the filter boxes are
                // cleared, so the final listing is unfiltered by text.
                LoadEvents();

        // Resets the event type selection, the stored first event key, type and child key, the
        // comment and all eight filter boxes. It then selects the first row to show its detail.
        DrpEvent.SelectedIndex = -1;
        SessionParameters.EventManagementPanelFirstEventKey = "";
        SessionParameters.EventManagementPanelFirstEventType = 0;
        SessionParameters.EventManagementPanelFirstEventChildKey = 0;
        TxtComment.Text = "";
        TxtFilterEventDate.Text = "";
        TxtFilterConcerningRoleLabel.Text = "";
        TxtFilterComment.Text = "";
        TxtFilterCallingRoleLabel.Text = "";
        TxtFilterCallingActorLabel.Text = "";
        TxtFilterConcerningActorLabel.Text = "";
        TxtFilterEventModeLabel.Text = "";
        TxtFilterEventLabel.Text = "";
        LoadEvents();
        // Passing null event arguments is acceptable because ImgBtnDebut_Click only reads the
        // grid.
        ImgBtnDebut_Click(sender, null);
    }

    /// <summary>
    /// Call an internal Function to cancel events context entry .
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
    {

        // Cancel performs the same reset as the end of a successful save, without filling or
        // saving anything.
        DrpEvent.SelectedIndex = -1;
        SessionParameters.EventManagementPanelFirstEventKey = "";
        SessionParameters.EventManagementPanelFirstEventType = 0;
        SessionParameters.EventManagementPanelFirstEventChildKey = 0;
        TxtComment.Text = "";
        TxtFilterEventDate.Text = "";
        TxtFilterConcerningRoleLabel.Text = "";
        TxtFilterComment.Text = "";
        TxtFilterCallingRoleLabel.Text = "";
        TxtFilterCallingActorLabel.Text = "";
        TxtFilterConcerningActorLabel.Text = "";
        TxtFilterEventModeLabel.Text = "";
        TxtFilterEventLabel.Text = "";
        LoadEvents();
        ImgBtnDebut_Click(sender, null);
    }

    /// <summary>
    /// Handle internal event to select the delected grid row.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void SelectListRow(object sender, ImageClickEventArgs e)
    {
        // Finds the row whose ImgBtnEdit is the clicked button, compared by reference, and selects
        // it, which runs GVEvents_SelectedIndexChanging.
        foreach (GridViewRow c_FormGridViewRow in this.GVEvents.Rows)
        {
            if (((System.Web.UI.WebControls.ImageButton)c_FormGridViewRow.FindControl("ImgBtnEdit")) == ((System.Web.UI.WebControls.ImageButton)sender))
            {
                this.GVEvents.SelectedIndex = -1;
                this.GVEvents.SelectRow(c_FormGridViewRow.RowIndex);
                break;
            }
        }
    }

    protected void GVEvents_RowDataBound(object sender, GridViewRowEventArgs e)
    {
    }

    /// <summary>
    /// Call an internal Function to select the grid row.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void GVEvents_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
    {
        // Restyles every row: the new row gets the selected edit skin and a light tint of (227,
        // 242, 242), and every other row gets the plain skin on white.
        foreach (GridViewRow c_FormGridViewRow in this.GVEvents.Rows)
        {
            System.Web.UI.WebControls.Label c_UserKeyLabel = (System.Web.UI.WebControls.Label)c_FormGridViewRow.FindControl("LblUserKeyGV");
            if (c_FormGridViewRow.RowIndex == e.NewSelectedIndex)
            {
                ((System.Web.UI.WebControls.ImageButton)c_FormGridViewRow.FindControl("ImgBtnEdit")).SkinID = "ImgBtnEditGridSelected";
                c_FormGridViewRow.BackColor = System.Drawing.Color.FromArgb(227, 242, 242); ;
            }
            else
            {
                ((System.Web.UI.WebControls.ImageButton)c_FormGridViewRow.FindControl("ImgBtnEdit")).SkinID = "ImgBtnEditGrid";
                c_FormGridViewRow.BackColor = System.Drawing.Color.White;
            }
            // The event is loaded by the row's data key and its detail shown only when that key is
            // numeric. The detail joins label, concerning name, calling name, author and creation
            // date with " - ", HTML-encoded because it comes from stored event fields.
            if (c_FormGridViewRow.RowIndex == e.NewSelectedIndex && DataManager.IsValidNumeric(GVEvents.DataKeys[c_FormGridViewRow.RowIndex].Value.ToString(), false, false, false))
            {
                ReferentialEvent c_CurrentEvent = new ReferentialEvent(int.Parse(GVEvents.DataKeys[c_FormGridViewRow.RowIndex].Value.ToString()));
                LblDetail.Text = HttpUtility.HtmlEncode(c_CurrentEvent.EventLabel + " - " + c_CurrentEvent.ConcerningName + " - " + c_CurrentEvent.CallingName + " - " + c_CurrentEvent.CreatedByLabel + " - Créé le " + c_CurrentEvent.CreatedDateLabel);
                Page.ClientScript.RegisterStartupScript(this.GetType(), "MyDesktopFunctionsOnLoad", "<script type='text/javascript'>MyDesktopFunctionsOnLoad();</script>");
            }

			// Administrator and Administrator_Ref users keep every control open. For other users,
			// this block runs once per row of the loop with that row's LblUserKeyGV label. The
			// role, actor and category lists are locked, and when the row's user key is numeric,
			// the date and comment are locked too.
			if (ToolBoxSessionParameters.IsEnabled)
			{
				ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
				if ((c_ToolBoxSessionDataManager.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator)
					|| (c_ToolBoxSessionDataManager.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator_Ref))

				{ }
				else
				{
					// A missing label is treated like a non-numeric key, so only the lists are
					// locked and the date and comment keep their state.
					if ((c_UserKeyLabel == null) || !DataManager.IsValidNumeric(c_UserKeyLabel.Text, false, false, false))
					{
						DrpCallingRole.Enabled = false;
						DrpCallingActor.Enabled = false;
						DrpConcerningRole.Enabled = false;
						DrpConcerningActor.Enabled = false;
						DrpCategory.Enabled = false;
					}
					else
					{
						DrpCallingRole.Enabled = false;
						DrpCallingActor.Enabled = false;
						DrpConcerningRole.Enabled = false;
						DrpConcerningActor.Enabled = false;
						DrpCategory.Enabled = false;
						DTPEventDate.Enabled = false;
						TxtComment.Enabled = false;
					}
				}
				c_ToolBoxSessionDataManager = null;
			}
			else
			{
				{
					// Session mode applies the same lock, reading the role from
					// SessionParameters.UserRole.
					if ((SessionParameters.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator)
						|| (SessionParameters.UserRole == (int)Transverse.DataAccess.Security.SecurityManager.DefaultAppRoles.Administrator_Ref))
					{ }
					else
					{
						if ((c_UserKeyLabel == null) || !DataManager.IsValidNumeric(c_UserKeyLabel.Text, false, false, false))
						{
							DrpCallingRole.Enabled = false;
							DrpCallingActor.Enabled = false;
							DrpConcerningRole.Enabled = false;
							DrpConcerningActor.Enabled = false;
							DrpCategory.Enabled = false;
						}
						else
						{
							DrpCallingRole.Enabled = false;
							DrpCallingActor.Enabled = false;
							DrpConcerningRole.Enabled = false;
							DrpConcerningActor.Enabled = false;
							DrpCategory.Enabled = false;
							DTPEventDate.Enabled = false;
							TxtComment.Enabled = false;
						}
					}
				}
				// In session mode the lock is then adjusted. A non-numeric calling role reopens
				// its list, and the concerning actor and project lists are locked when numeric and
				// opened otherwise.
				if (DataManager.IsValidNumeric(DrpCallingRole, false, false, false))
				{
					
				}
				else
				{
					DrpCallingRole.Enabled = true;
				}

				if (DataManager.IsValidNumeric(DrpConcerningActor, false, false, false))
				{
					DrpConcerningActor.Enabled = false;
				}
				else
				{
					DrpConcerningActor.Enabled = true;
				}


				if (DataManager.IsValidNumeric(DrpProject, false, false, false))
				{
					DrpProject.Enabled = false;
				}
				else
				{
					DrpProject.Enabled = true;
				}
			}
        }
    }


        /// <summary>
    /// Call an internal Function to load the grid context when user click any of the colunm header.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    protected void GVEvents_Sorting(object sender, GridViewSortEventArgs e)
    {
        // Sorting reloads the grid through LoadEvents, which always requests descending event date
        // order from EventsManager.
        LoadEvents();
    }
    #endregion
    #region Internal Functions-Procedures .....

    /// <summary>
    /// Call an internal Function to load the menus context .
    /// </summary>
    /// <None>
    /// <return>
    private bool LoadMenus()
    {
        // Sets up identity, menu and logo state for the active store, and reaches its single
        // return true on every path.
        Referential c_Referential = new Referential();
        ToolBoxSessionParameters c_SessionParameters = null;
        if (ToolBoxSessionParameters.IsEnabled)
        {
            // In toolbox mode, the nine session slots 1 to 5 and 20 to 23 are saved before the
            // toolbox state is read, so SessionParameters and the toolbox store start from the
            // same values.
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session1);
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session2);
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session3);
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session4);
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session5);
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session20);
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session21);
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session22);
            SaveSessionParameters(SessionParameters.CurrentSessionList.Session23);
            c_SessionParameters = new ToolBoxSessionParameters();
            SessionManager c_SessionManager = new SessionManager();
            // QueryString takes the serialized toolbox state held in
            // ToolBoxSessionParameters.Value.
            c_SessionParameters.QueryString = ToolBoxSessionParameters.Value;

            // In synchronous mode, Session["WCI"] is cleared so it is rebuilt below, the toolbox
            // parameters are applied through SessionManager, and the same nine slots are reloaded.
            if (c_SessionManager.IsSynchroneMode)
            {
                Session["WCI"] = null;
                c_SessionManager.SetParameters(c_SessionParameters.QueryString);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session1);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session2);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session3);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session4);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session5);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session20);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session21);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session22);
                LoadSessionParameters(SessionParameters.CurrentSessionList.Session23);
            }
            c_SessionManager = null;
        }
        // Stays 0 when no user is authenticated; it is set from AddAuthentifiedUserIfNew
        // otherwise.
        Int32 c_AuthentifiedUserID = 0;

        HttpCookie c_HttpCookie;

        c_HttpCookie = new HttpCookie("Culture_str");
        if (HttpContext.Current.Request.Cookies["ptr_Language_str"] != null)
            c_Referential.DecryptCookieValue(HttpContext.Current.Request.Cookies["ptr_Language_str"].Value);

        // Without an authenticated user name, none of the identity, menu or logo setup runs, and
        // the method still returns true.
        if ((HttpContext.Current.User == null) || (HttpContext.Current.User.Identity.Name == null))
        {

        }
        else
        {

            SPSite site = SPContext.Current.Site;
            // Opens the web that Page_Unload disposes; it replaces whatever spWeb held before.
            spWeb = site.OpenWeb();
            SessionParameters.WebAbsolutePath = site.ServerRelativeUrl;
            // WebName is set once and then kept; it forms the logo item title looked up below.
            if (SessionParameters.WebName == null)
            {
                SessionParameters.WebName = SPContext.Current.Web.Name;
            }
            try
            {
                SPUser UserApplication = SPContext.Current.Web.CurrentUser;
                string AuthUserWebName = HttpContext.Current.User.Identity.Name;
                // Keeps only the part after the last backslash: "abc\login" gives "login", and a
                // name without a backslash is kept whole because LastIndexOf returns -1 and the
                // substring starts at 0.
                AuthUserWebName = AuthUserWebName.Substring(AuthUserWebName.LastIndexOf(@"\") + 1);
                SessionParameters.AuthentifiedUserLogin = AuthUserWebName;
                SessionParameters.AuthentifiedUserFirstName = UserApplication.Name;
                // AuthentifiedUserLastName is set to the SharePoint login name, and it is the
                // first value UserFullLabel tries further down.
                SessionParameters.AuthentifiedUserLastName = UserApplication.LoginName;
                SessionParameters.AuthentifiedUserEmail = UserApplication.Email;
                // An empty mail address falls back to the login name with a fixed mail domain
                // appended.
                if (SessionParameters.AuthentifiedUserEmail == "")
                {
                    SessionParameters.AuthentifiedUserEmail = UserApplication.LoginName + @"@company.example";
                }
                SessionParameters.AuthentifiedUserFullLabel = SessionParameters.AuthentifiedUserFirstName;
            }
            catch (Exception e1)
            {
                // If reading the SharePoint user throws, the identity name is used for login,
                // first name, mail address and full label.
                SessionParameters.AuthentifiedUserLogin = HttpContext.Current.User.Identity.Name;
                SessionParameters.AuthentifiedUserFirstName = HttpContext.Current.User.Identity.Name;
                SessionParameters.AuthentifiedUserEmail = HttpContext.Current.User.Identity.Name;
                if (SessionParameters.AuthentifiedUserEmail == "")
                {
                    SessionParameters.AuthentifiedUserEmail = HttpContext.Current.User.Identity.Name + @"@company.example";
                }
                SessionParameters.AuthentifiedUserFullLabel = HttpContext.Current.User.Identity.Name;
            }
            // Registers the user if new; the returned ID becomes AuthentifiedUserID in the active
            // store below.
            c_AuthentifiedUserID = UsersManager.AddAuthentifiedUserIfNew(null, null);

            try
            {


                // When the Culture_str cookie is absent, the cookie indexer returns null and
                // .Value throws. The catch then picks images by the browser's first language, and
                // decryption failures also land there.
                String notEncryptedCultureString = c_Referential.DecryptStringSTR(HttpContext.Current.Request.Cookies["Culture_str"].Value);
                SessionParameters.CurrentLanguageString = notEncryptedCultureString;
                // CurrentEndDateString follows the language: the value equal to C_N_LANGUAGE gets
                // C_N_ENDDATE, and every other value gets C_EN_ENDDATE.
                if (notEncryptedCultureString == c_Referential.C_N_LANGUAGE)
                {
                    SessionParameters.CurrentEndDateString = c_Referential.C_N_ENDDATE;
                }
                else
                {
                    SessionParameters.CurrentEndDateString = c_Referential.C_EN_ENDDATE;
                }

                // Every case here and in the catch sets the same four date picker image paths. A
                // path must therefore be changed in all six cases to stay the same across
                // languages.
                switch (notEncryptedCultureString)
                {
                    case "French":
                        DTPEventDate.CalendarImgPrevURL = "../../Images/prec.gif";
                        DTPEventDate.CalendarImgNextURL = "../../Images/succ.gif";
                        DTPEventDate.ExpandButtonURL = "../../Images/select.gif";
                        DTPEventDate.CollapseButtonURL = "../../Images/close.gif";
                        break;

                    case "English":
                        DTPEventDate.CalendarImgPrevURL = "../../Images/prec.gif";
                        DTPEventDate.CalendarImgNextURL = "../../Images/succ.gif";
                        DTPEventDate.ExpandButtonURL = "../../Images/select.gif";
                        DTPEventDate.CollapseButtonURL = "../../Images/close.gif";
                        break;

                    default:
                        DTPEventDate.CalendarImgPrevURL = "../../Images/prec.gif";
                        DTPEventDate.CalendarImgNextURL = "../../Images/succ.gif";
                        DTPEventDate.ExpandButtonURL = "../../Images/select.gif";
                        DTPEventDate.CollapseButtonURL = "../../Images/close.gif";
                        break;
                }
            }
            catch (Exception e1)
            {
                switch (HttpContext.Current.Request.UserLanguages[0])
                {
                    case "fr-FR":
                        DTPEventDate.CalendarImgPrevURL = "../../Images/prec.gif";
                        DTPEventDate.CalendarImgNextURL = "../../Images/succ.gif";
                        DTPEventDate.ExpandButtonURL = "../../Images/select.gif";
                        DTPEventDate.CollapseButtonURL = "../../Images/close.gif";
                        break;

                    case "en-US":
                        DTPEventDate.CalendarImgPrevURL = "../../Images/prec.gif";
                        DTPEventDate.CalendarImgNextURL = "../../Images/succ.gif";
                        DTPEventDate.ExpandButtonURL = "../../Images/select.gif";
                        DTPEventDate.CollapseButtonURL = "../../Images/close.gif";
                        break;

                    default:
                        DTPEventDate.CalendarImgPrevURL = "../../Images/prec.gif";
                        DTPEventDate.CalendarImgNextURL = "../../Images/succ.gif";
                        DTPEventDate.ExpandButtonURL = "../../Images/select.gif";
                        DTPEventDate.CollapseButtonURL = "../../Images/close.gif";
                        break;
                }
            }

            Page.ClientScript.RegisterStartupScript(this.GetType(), "MyDesktopFunctionsOnLoad", "<script type='text/javascript'>MyDesktopFunctionsOnLoad();</script>");

            // Toolbox mode writes identity, menu, authority, help and logo values into a
            // ToolBoxSessionParameters. The else branch writes the same values into
            // SessionParameters.
            if (ToolBoxSessionParameters.IsEnabled)
            {
                ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
                c_ToolBoxSessionDataManager.UserLogin = SessionParameters.AuthentifiedUserLogin;
                // UserFullLabel tries the login name first, then the full label, then UserName.
                c_ToolBoxSessionDataManager.UserFullLabel = SessionParameters.AuthentifiedUserLastName;
                if (c_ToolBoxSessionDataManager.UserFullLabel.Length == 0)
                    c_ToolBoxSessionDataManager.UserFullLabel = SessionParameters.AuthentifiedUserFullLabel;
                if (c_ToolBoxSessionDataManager.UserFullLabel.Length == 0)
                    c_ToolBoxSessionDataManager.UserFullLabel = SessionParameters.UserName;
                if (c_ToolBoxSessionDataManager.UserFullLabel.Length == 0)
                    c_ToolBoxSessionDataManager.UserFullLabel = "";
                c_ToolBoxSessionDataManager.UserEmail = SessionParameters.AuthentifiedUserEmail;
                if (c_ToolBoxSessionDataManager.UserEmail.Length == 0)
                    c_ToolBoxSessionDataManager.UserEmail = SessionParameters.AuthentifiedUserLogin + "@company.example";
                // Marks the user as logged in and stores the ID from AddAuthentifiedUserIfNew,
                // which LoadEvents and other readers of the toolbox store use.
                c_ToolBoxSessionDataManager.UserIDLogged = true;
                c_ToolBoxSessionDataManager.AuthentifiedUserID = c_AuthentifiedUserID;
                // Main menu key 1 and active menu key "1.2" place this page in the menu.
                c_ToolBoxSessionDataManager.MainMenuKey = 1;
                c_ToolBoxSessionDataManager.ActiveMenuKey = "1.2";

                c_ToolBoxSessionDataManager.AdministrationVisibility = false;
                c_ToolBoxSessionDataManager.ContextName = "Référentiel";

                int c_intUserAuthority;
                // The authority is ExtranetClient only when the ToolBoxAdmin list's string
                // contains the ExtranetClient role number, and Authorized otherwise.
                // Administration visibility and the PortalAdministration context are switched on
                // only when that authority equals one of the four administrator-like roles.
                if (SecurityManager.DefautlAppRolesList.ToolBoxAdmin.ToString().IndexOf(((int)SecurityManager.DefaultAppRoles.ExtranetClient).ToString()) < 0)
                {
                    c_intUserAuthority = (int)SecurityManager.DefaultAppRoles.Authorized;
                }
                else
                {
                    c_intUserAuthority = (int)SecurityManager.DefaultAppRoles.ExtranetClient;
                }

                if ((c_intUserAuthority == (int)SecurityManager.DefaultAppRoles.Administrator)
                   || (c_intUserAuthority == (int)SecurityManager.DefaultAppRoles.Administrator_Ref)
                   || (c_intUserAuthority == (int)SecurityManager.DefaultAppRoles.Developper)
                   || (c_intUserAuthority == (int)SecurityManager.DefaultAppRoles.SolutionProvider))
                {
                    c_ToolBoxSessionDataManager.AdministrationVisibility = true;
                    c_ToolBoxSessionDataManager.ContextName = "PortalAdministration";
                }

                // HelpUrl is the portal URL with the help page and anchor appended.
                c_ToolBoxSessionDataManager.HelpUrl = c_ToolBoxSessionDataManager.PortalUrl + _stringHelpUrl;

                // The logo item's Title is the web name followed by "(menu.009)". The first
                // match's file becomes a base64 PNG data URI, and any failure, including no match,
                // leaves Logo null.
                string query = "<Query><Where><Eq><FieldRef Name='Title' /><Value Type='Text'>" + System.Security.SecurityElement.Escape(SessionParameters.WebName + @"(menu.009)") + "</Value></Eq></Where></Query>";

                try
                {
                    SPListItem c_SPListItem = null;
                    SPListItemCollection c_SPListItemCollection = default(SPListItemCollection);

                    SPQuery spQuery = new SPQuery();
                    spQuery.Query = query;
                    c_SPListItemCollection = SPContext.Current.Web.Lists["j29KMToRT54n24653hD6e5"].GetItems(spQuery);
                   
                    // We assume only 1 item has been found, take the standard one
                    c_SPListItem = c_SPListItemCollection[0];

                    // Get the picture document
                    PSya_Photos c_photoDocument = new PSya_Photos();
                    c_photoDocument.Data = SPContext.Current.Web.GetFile(c_SPListItem.Url);
                    // Binding
                    byte[] bytes = (byte[])c_photoDocument.Data;
                    string strPicture = System.Convert.ToBase64String(bytes);
                    c_photoDocument = null;
                    c_photoDocument = null;

                    c_ToolBoxSessionDataManager.Logo = @"data:image/png;base64," + strPicture;
                }
                catch (Exception ex)
                {
                    c_ToolBoxSessionDataManager.Logo = null;
                }
                // Sets the main menu label and the active alerts filter shown by the surrounding
                // page.
                c_ToolBoxSessionDataManager.MainMenuValue = "Event management";
                c_ToolBoxSessionDataManager.AlertsMenuActiveValue = "All";
                if (ToolBoxSessionParameters.IsEnabled)
                {
                    ToolBoxSessionParameters SessionDataManager = new ToolBoxSessionParameters();
                    c_HttpCookie = new HttpCookie(ToolBoxSessionParameters.KeyName);
                    c_HttpCookie = new HttpCookie(ToolBoxSessionParameters.KeyName, SessionDataManager.Serialize());

                    // Session["WCI"] is filled once per session from SessionManager.Save of the
                    // serialized state. Later requests reuse the stored value and copy it into
                    // QueryString and ToolBoxSessionParameters.Value.
                    if (Session["WCI"] == null)
                    {
                        SessionManager c_SessionManager = new SessionManager();
                        Session["WCI"] = c_SessionManager.Save(SessionDataManager.Serialize());
                        c_SessionManager = null;
                    }
                    c_SessionParameters.QueryString = Session["WCI"].ToString();
                    ToolBoxSessionParameters.Value = c_SessionParameters.QueryString;
                }
                else
                {
                    ToolBoxSessionParameters c_ToolBoxSessionDataManager1 = null;
                    SessionManager c_SessionManager1 = null;
                    if (Page.Request.QueryString["WCI"] != null)
                        if (Page.Request.QueryString["WCI"].ToString().Length > 32)
                        {
                            c_HttpCookie = new HttpCookie(ToolBoxSessionParameters.KeyName);
                            c_HttpCookie = new HttpCookie(ToolBoxSessionParameters.KeyName, c_ToolBoxSessionDataManager.Serialize());

                            if (Session["WCI"] == null)
                            {
                                c_ToolBoxSessionDataManager1 = new ToolBoxSessionParameters();
                                c_ToolBoxSessionDataManager1.Deserialize(c_HttpCookie.Value);

                                c_SessionManager1 = new SessionManager();
                                Session["WCI"] = c_SessionManager1.Save(c_ToolBoxSessionDataManager1.Serialize());
                                c_SessionManager1 = null;
                            }
                            c_SessionParameters.QueryString = Session["WCI"].ToString();
                            ToolBoxSessionParameters.Value = c_SessionParameters.QueryString;
                        }
                }

                // The background image is looked up by the authenticated user ID set above.
                BackGroundImage = PortalManager.GetUserImage(c_ToolBoxSessionDataManager.AuthentifiedUserID);
                Page.ClientScript.RegisterStartupScript(this.GetType(), "MyDesktopFunctionsOnLoad", "<script type='text/javascript'>MyDesktopFunctionsOnLoad();</script>");
                c_ToolBoxSessionDataManager = null;
            }
            else
            {
                // Session mode performs the same identity, menu, authority, help and logo setup,
                // writing to SessionParameters and persisting it with SaveCurrentValues before the
                // background image lookup.
                SessionParameters.UserLogin = SessionParameters.AuthentifiedUserLogin;
                SessionParameters.UserFullLabel = SessionParameters.AuthentifiedUserLastName;
                if (SessionParameters.UserFullLabel.Length == 0)
                    SessionParameters.UserFullLabel = SessionParameters.AuthentifiedUserFullLabel;
                if (SessionParameters.UserFullLabel.Length == 0)
                    SessionParameters.UserFullLabel = SessionParameters.UserName;
                if (SessionParameters.UserFullLabel.Length == 0)
                    SessionParameters.UserFullLabel = "";
                SessionParameters.UserEmail = SessionParameters.AuthentifiedUserEmail;
                if (SessionParameters.UserEmail.Length == 0)
                    SessionParameters.UserEmail = SessionParameters.AuthentifiedUserLogin + "@company.example";
                SessionParameters.UserIDLogged = true;
                SessionParameters.AuthentifiedUserID = c_AuthentifiedUserID;
                SessionParameters.MainMenuKey = 1;
                SessionParameters.ActiveMenuKey = "1.2";
                SessionParameters.AdministrationVisibility = false;
                SessionParameters.ContextName = "Référentiel";

                int c_intUserAuthority;
                // Same authority rule as in toolbox mode: ExtranetClient when the ToolBoxAdmin
                // list's string contains that role's number, Authorized otherwise.
                if (SecurityManager.DefautlAppRolesList.ToolBoxAdmin.ToString().IndexOf(((int)SecurityManager.DefaultAppRoles.ExtranetClient).ToString()) < 0)
                {
                    c_intUserAuthority = (int)SecurityManager.DefaultAppRoles.Authorized;
                }
                else
                {
                    c_intUserAuthority = (int)SecurityManager.DefaultAppRoles.ExtranetClient;
                }

                if ((c_intUserAuthority == (int)SecurityManager.DefaultAppRoles.Administrator)
                   || (c_intUserAuthority == (int)SecurityManager.DefaultAppRoles.Administrator_Ref)
                   || (c_intUserAuthority == (int)SecurityManager.DefaultAppRoles.Developper)
                   || (c_intUserAuthority == (int)SecurityManager.DefaultAppRoles.SolutionProvider))
                {
                    SessionParameters.AdministrationVisibility = true;
                    SessionParameters.ContextName = "PortalAdministration";
                }

                SessionParameters.HelpUrl = SessionParameters.PortalUrl + _stringHelpUrl;

                // Same logo lookup by web name and "(menu.009)", storing the data URI in
                // SessionParameters.Logo, or null on failure.
                string query = "<Query><Where><Eq><FieldRef Name='Title' /><Value Type='Text'>" + System.Security.SecurityElement.Escape(SessionParameters.WebName + @"(menu.009)") + "</Value></Eq></Where></Query>";

                SPListItem c_SPListItem = null;
                SPListItemCollection c_SPListItemCollection = default(SPListItemCollection);

                SPQuery spQuery = new SPQuery();
                spQuery.Query = query;
                c_SPListItemCollection = SPContext.Current.Web.Lists["j29KMToRT54n24653hD6e5"].GetItems(spQuery);
                try{
                // We assume only 1 item has been found, take the standard one
                c_SPListItem = c_SPListItemCollection[0];

                // Get the picture document
                PSya_Photos c_photoDocument = new PSya_Photos();
                c_photoDocument.Data = SPContext.Current.Web.GetFile(c_SPListItem.Url);
                // Binding
                byte[] bytes = (byte[])c_photoDocument.Data;
                string strPicture = System.Convert.ToBase64String(bytes);
                c_photoDocument = null;
                c_photoDocument = null;

                SessionParameters.Logo = @"data:image/png;base64," + strPicture;
                }
                catch (Exception ex)
                {
                    SessionParameters.Logo=null;
                }

                SessionParameters.MainMenuValue = "Event management";
                SessionParameters.AlertsMenuActiveValue = "All";
                // Persists the identity, menu and logo values set above to the session store.
                SessionParameters.SaveCurrentValues();
                BackGroundImage = PortalManager.GetUserImage(SessionParameters.AuthentifiedUserID);
                Page.ClientScript.RegisterStartupScript(this.GetType(), "MyDesktopFunctionsOnLoad", "<script type='text/javascript'>MyDesktopFunctionsOnLoad();</script>");
            }
        }

        return true;
    }


    /// <summary>
    /// Call an internal Function to initialize the over all context .
    /// </summary>
    /// <None>
    /// <return>
    private bool LoadEvents()
    {
        // Each filter key starts at 0 and is overwritten only when the stored value has the
        // expected form.
        int intCallingRoleKey = 0;
        int intCallingActorKey = 0;
        int intConcerningActorKey = 0;
        int intConcerningRoleKey = 0;
        int intProjectKey = 0;
        // Toolbox mode reads the role, actor and project keys directly as ints.
        if (ToolBoxSessionParameters.IsEnabled)
        {
            ToolBoxSessionParameters c_ToolBoxSessionDataManager = new ToolBoxSessionParameters();
            intCallingRoleKey = c_ToolBoxSessionDataManager.EventBoardFirstCallingRole;
            intCallingActorKey = c_ToolBoxSessionDataManager.EventBoardFirstCallingActor;
            intConcerningActorKey = c_ToolBoxSessionDataManager.EventBoardFirstConcerningActor;
            intConcerningRoleKey = c_ToolBoxSessionDataManager.EventBoardFirstConcerningRole;
            intProjectKey = c_ToolBoxSessionDataManager.ConcerningProject;
            c_ToolBoxSessionDataManager = null;
        }
        else
        {
            // Session mode makes slots 23, 2 and 1 current in turn, because each holds a different
            // set of values: the calling side, the concerning side and the project.
            SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session23);
            if (SessionParameters.EventManagementPanelCallingRole.StartsWith("Role_"))
            {
                intCallingRoleKey = int.Parse(SessionParameters.EventManagementPanelCallingRole.Replace("Role_", ""));
            }
            if (SessionParameters.TargetsCouple == SessionParameters.CurrentTargetType.TargetUser)
            {
                // The calling actor is the number after the last underscore. This covers
                // "User_12", giving 12, as well as the user-target key the role handlers write,
                // giving the user ID.
                intCallingActorKey = int.Parse(SessionParameters.EventManagementPanelCallingActor.Substring(SessionParameters.EventManagementPanelCallingActor.LastIndexOf('_') + 1));
            }
            SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session2);
            if (SessionParameters.EventManagementPanelConcerningRole.StartsWith("Role_"))
            {
                intConcerningRoleKey = int.Parse(SessionParameters.EventManagementPanelConcerningRole.Replace("Role_", ""));
            }
            if (SessionParameters.TargetsCouple == SessionParameters.CurrentTargetType.TargetUser)
            {
                // The concerning actor key has its "User_" prefix removed before parsing; "User_8"
                // gives 8.
                intConcerningActorKey = int.Parse(SessionParameters.EventManagementPanelConcerningActor.Replace("User_", ""));
            }
            SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session1);
            if (SessionParameters.ConcerningTargetKey.StartsWith("Project_"))
            {
                intProjectKey = int.Parse(SessionParameters.ConcerningTargetKey.Replace("Project_", ""));
            }
        }
        // A project key of 0 or below becomes -1 before it reaches the query. When no "Project_"
        // key exists, the key stays 0 and is sent as -1.
        if (intProjectKey <= 0)
        {
            intProjectKey = -1;
        }


        int intEventTypeKey = 0;
        if (ToolBoxSessionParameters.IsEnabled)
        {
            // Toolbox mode takes the event type from DrpEvent when it has a value. Session mode
            // restores DrpEvent from slot 20's "EventType_" key and uses the stored type.
            if (DrpEvent.SelectedValue.Length > 0)
            {
                intEventTypeKey = int.Parse(DrpEvent.SelectedValue);
            }
        }
        else
        {
            SessionParameters.SetCurrentValues(SessionParameters.CurrentSessionList.Session20);
            if (SessionParameters.EventManagementPanelFirstEventKey.StartsWith("EventType_"))
            {
                DataManager.SetSelectedValue(DrpEvent, int.Parse(SessionParameters.EventManagementPanelFirstEventKey.Replace("EventType_", "")), false);
                intEventTypeKey = SessionParameters.EventManagementPanelFirstEventType;
            }
        }
        // The filter string is rebuilt on each call from the eight filter boxes. Each box adds its
        // column name, the field separator, its text and the row separator in fixed order, and
        // empty boxes still add their column and separators.
        SessionParameters.EventManagementPanelFilter = "";
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_COLUMN_EVENTDATE;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_FIELD_SEPARATOR;
        SessionParameters.EventManagementPanelFilter += TxtFilterEventDate.Text;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_ROW_SEPARATOR;

        SessionParameters.EventManagementPanelFilter += PTR_Object.C_COLUMN_EVENTLABEL;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_FIELD_SEPARATOR;
        SessionParameters.EventManagementPanelFilter += TxtFilterEventLabel.Text;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_ROW_SEPARATOR;

        SessionParameters.EventManagementPanelFilter += PTR_Object.C_COLUMN_CONCERNINGROLELABEL;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_FIELD_SEPARATOR;
        SessionParameters.EventManagementPanelFilter += TxtFilterConcerningRoleLabel.Text;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_ROW_SEPARATOR;

        SessionParameters.EventManagementPanelFilter += PTR_Object.C_COLUMN_CONCERNINGLABEL;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_FIELD_SEPARATOR;
        SessionParameters.EventManagementPanelFilter += TxtFilterConcerningActorLabel.Text;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_ROW_SEPARATOR;

        SessionParameters.EventManagementPanelFilter += PTR_Object.C_COLUMN_CALLINGROLELABEL;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_FIELD_SEPARATOR;
        SessionParameters.EventManagementPanelFilter += TxtFilterCallingRoleLabel.Text;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_ROW_SEPARATOR;

        SessionParameters.EventManagementPanelFilter += PTR_Object.C_COLUMN_CALLINGLABEL;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_FIELD_SEPARATOR;
        SessionParameters.EventManagementPanelFilter += TxtFilterCallingActorLabel.Text;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_ROW_SEPARATOR;

        SessionParameters.EventManagementPanelFilter += PTR_Object.C_COLUMN_COMMENT;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_FIELD_SEPARATOR;
        SessionParameters.EventManagementPanelFilter += TxtFilterComment.Text;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_ROW_SEPARATOR;

        SessionParameters.EventManagementPanelFilter += PTR_Object.C_COLUMN_EVENTMODELABEL;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_FIELD_SEPARATOR;
        SessionParameters.EventManagementPanelFilter += TxtFilterEventModeLabel.Text;
        SessionParameters.EventManagementPanelFilter += PTR_Object.C_ROW_SEPARATOR;

        // Extranet clients cannot change the actor lists; every other role gets both lists enabled
        // on each reload.
        if (SessionParameters.UserRole == (int)SecurityManager.DefaultAppRoles.ExtranetClient)
        {
            DrpCallingActor.Enabled = false;
            DrpConcerningActor.Enabled = false;
        }
        else
        {
            DrpCallingActor.Enabled = true;
            DrpConcerningActor.Enabled = true;
        }




        Int32 c_intRecordsNumber = 0;

        // Events are fetched for both target types and filtered by the string, event type, roles,
        // actors, date and project, in descending event date order. The total count comes back in
        // c_intRecordsNumber.
        this.GVEvents.DataSource = EventsManager.GetEventsOrderedByEventDateSel(EventsMultiTargetsManager.ActorsSelectionTypeEnum.BothTargetsTypeFilter, SessionParameters.EventManagementPanelFilter, intEventTypeKey, intCallingRoleKey, intCallingActorKey, intConcerningRoleKey, intConcerningActorKey, DTPEventDate.SelectedDate, intProjectKey, null, null, null, DRPSortExpression.EventDateDesc, LblTotalRecords.Text, out c_intRecordsNumber, null, false, null);
        // Binding rebuilds GVEvents.Rows, which the navigation buttons and the selection handler
        // walk.
        this.GVEvents.DataBind();

		if (SessionParameters.IsExtranetContext)
        {
            // In extranet context, columns 4 and 9 to 11 are shown and columns 2, 3 and 5 to 8 are
            // hidden. Columns 0 and 1 keep their markup setting.
            this.GVEvents.Columns[2].Visible = false;
            this.GVEvents.Columns[3].Visible = false;
            this.GVEvents.Columns[4].Visible = true;
            this.GVEvents.Columns[5].Visible = false;
            this.GVEvents.Columns[6].Visible = false;
            this.GVEvents.Columns[7].Visible = false;
            this.GVEvents.Columns[8].Visible = false;
            this.GVEvents.Columns[9].Visible = true;
            this.GVEvents.Columns[10].Visible = true;
            this.GVEvents.Columns[11].Visible = true;
        }

        Page.ClientScript.RegisterStartupScript(this.GetType(), "MyDesktopFunctionsOnLoad", "<script type='text/javascript'>MyDesktopFunctionsOnLoad();</script>");

        return true;

    }
    #endregion
}
}
