using System;
using System.Data;
using System.Collections.Generic;
using System.Web.Security;
using Objects.Users;
using Privetec.Providers;

namespace BLL
{
    /// <summary>
    /// Business facade over UsersProvider: users, treatment authorizations (by profile) and project
    /// authorizations. Rows are mapped to Objects.Users objects and their codes resolved to labels
    /// through CommunManager. Passwords live in the Membership store, not in the users table.
    /// </summary>
    public class UserManager
    {
        #region Users
        /// <summary>
        /// Loads one user. Modes: "UserName"/"Username" and "IsConnected" (key = user name),
        /// "InterveningKey" (key = intervening key, sent as @UserName). With no row, a blank User
        /// is returned, not null.
        /// </summary>
        public static User UsersGet(string mode, string userName, string culture)
        {
            User objUser = new User();
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.UsersGet(mode, ds, userName);
            if (ds.Tables.Count > 0)
            {
                // If several rows match, the last one wins.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objUser = FillUser(dr, culture);
                }
            }
            ds.Clear();
            ds.Dispose();
            return objUser;
        }
        /// <summary>
        /// Modes: "All", "IsConnected" (arg unused), "ProjectHelper" (arg = project code).
        /// </summary>
        public static List<User> UsersList(string mode, string userName, string culture)
        {
            List<User> users = new List<User>();
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.UsersList(mode, ds, userName);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    users.Add(FillUser(dr, culture));
                }
            }
            ds.Clear();
            ds.Dispose();
            return users;
        }
        /// <summary>
        /// Creates the sign-in account (Membership, with objUser.Password) and the user row.
        /// Returns true, and creates nothing, when the user name is already taken in either place.
        /// </summary>
        public static bool UsersInsert(string mode, User objUser, string culture)
        {
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.UsersGet("UserName", ds, objUser.UserName);
            bool isExist = (ds.Tables.Count > 0 && ds.Tables[0].Rows.Count > 0) || Membership.GetUser(objUser.UserName) != null;
            ds.Clear();
            ds.Dispose();
            if (isExist) return true;

            Membership.CreateUser(objUser.UserName, objUser.Password);
            // A new user has never signed in: not connected, both connection dates set to the
            // creation time (a SQL datetime cannot hold DateTime.MinValue).
            UsersProvider.Instance.UsersInsert(mode, objUser.InterveningKey, objUser.UserName, objUser.LanguageCode,
                objUser.ThemeCode, objUser.ProfileCode, objUser.LastTreatmentCode ?? "",
                objUser.LastIP ?? "", objUser.Comment, objUser.AccesCode,
                false, objUser.CreatedDate, objUser.CreatedDate, objUser.IP, objUser.IsActif, objUser.FollowUpFlagCode,
                objUser.CreatedBy, objUser.CreatedDate, objUser.ModifiedBy, objUser.ModifiedDate, objUser.LastUpdate);
            return false;
        }
        /// <summary>
        /// Writes the user's settings (mode "Update"); the whole record is sent.
        /// </summary>
        public static void UsersUpdate(string mode, User objUser)
        {
            UsersProvider.Instance.UsersUpdate(mode, objUser.InterveningKey, objUser.UserName, objUser.LanguageCode,
                objUser.ThemeCode, objUser.ProfileCode, objUser.LastTreatmentCode,
                objUser.LastIP, objUser.Comment, objUser.AccesCode,
                objUser.IsConnected, objUser.LastLoginDate, objUser.LastLogoutDate, objUser.IP, objUser.IsActif, objUser.FollowUpFlagCode,
                objUser.CreatedBy, objUser.CreatedDate, objUser.ModifiedBy, objUser.ModifiedDate, objUser.LastUpdate);
        }
        /// <summary>
        /// Records sign-in, sign-out and the last treatment visited (mode "Connection": IsConnected,
        /// LastLoginDate, LastLogoutDate, LastIP, LastTreatmentCode). The callers pass a user read
        /// by UsersGet, so the whole record is sent as it stands.
        /// </summary>
        public static void UsersConnectionUpdate(User objUser)
        {
            UsersUpdate("Connection", objUser);
        }
        /// <summary>
        /// Removes the user row and the sign-in account.
        /// </summary>
        public static void UseresDelete(string mode, string userName)
        {
            UsersProvider.Instance.UsersDelete(mode, userName);
            if (Membership.GetUser(userName) != null)
                Membership.DeleteUser(userName);
        }
        /// <summary>
        /// Gives the user's sign-in account a new generated password and returns it ("" when the
        /// account does not exist).
        /// </summary>
        public static string ResetPassword(string userName)
        {
            MembershipUser user = Membership.GetUser(userName);
            if (user == null) return string.Empty;
            return user.ResetPassword();
        }
        /// <summary>
        /// Maps a users row. The row brings the intervening's name, phone, e-mail and image, the
        /// profile label and the last treatment's URL; the other labels come from the references
        /// (PRJLANG, THEME, OUINON, ACCESMODECODE, MNUTREAT) in the caller's culture.
        /// </summary>
        private static User FillUser(DataRow dr, string culture)
        {
            User objUser = new User();
            objUser.UserName = dr["UserName"].ToString();
            objUser.InterveningKey = dr["InterveningKey"].ToString();
            objUser.LanguageCode = dr["LanguageCode"].ToString();
            objUser.LanguageLabel = CommunManager.ReferencesGetLabel("KeyCode", objUser.LanguageCode, "PRJLANG", culture);
            objUser.ThemeCode = dr["ThemeCode"].ToString();
            objUser.ThemeLabel = CommunManager.ReferencesGetLabel("KeyCode", objUser.ThemeCode, "THEME", culture);
            objUser.ProfileCode = dr["ProfileCode"].ToString();
            objUser.ProfileLabel = dr["ProfileLabel"].ToString();
            objUser.LastTreatmentCode = dr["LastTreatmentCode"].ToString();
            objUser.LastTreatmentLabel = CommunManager.ReferencesGetLabel("KeyCode", objUser.LastTreatmentCode, "MNUTREAT", culture);
            objUser.LastTreatmentURL = dr["LastTreatmentURL"].ToString();
            objUser.LastIP = dr["LastIP"].ToString();
            objUser.Comment = dr["Comment"].ToString();
            objUser.AccesCode = dr["AccesCode"].ToString();
            objUser.AccesLabel = CommunManager.ReferencesGetLabel("KeyCode", objUser.AccesCode, "OUINON", culture);
            if (dr["IsConnected"] != DBNull.Value)
            {
                objUser.IsConnected = Convert.ToBoolean(dr["IsConnected"]);
            }
            if (dr["LastLoginDate"] != DBNull.Value)
            {
                objUser.LastLoginDate = Convert.ToDateTime(dr["LastLoginDate"]);
            }
            if (dr["LastLogoutDate"] != DBNull.Value)
            {
                objUser.LastLogoutDate = Convert.ToDateTime(dr["LastLogoutDate"]);
            }
            objUser.IP = dr["IP"].ToString();
            objUser.IsActif = dr["IsActif"].ToString();
            objUser.IsActifLabel = CommunManager.ReferencesGetLabel("KeyCode", objUser.IsActif, "OUINON", culture);
            objUser.FollowUpFlagCode = dr["FollowUpFlagCode"].ToString();
            objUser.FollowUpFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objUser.FollowUpFlagCode, "ACCESMODECODE", culture);
            objUser.InterveningName = dr["InterveningName"].ToString();
            objUser.Phone = dr["Phone"].ToString();
            objUser.Email = dr["Email"].ToString();
            if (dr["Image"] != DBNull.Value)
            {
                objUser.Image = (byte[])dr["Image"];
            }

            // A null date is replaced by the current time, as in the other managers.
            if (dr["CreatedDate"] != DBNull.Value)
            {
                objUser.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
            }
            else
            {
                objUser.CreatedDate = DateTime.Now;
            }
            objUser.CreatedBy = dr["CreatedBy"].ToString();
            if (dr["ModifiedDate"] != DBNull.Value)
            {
                objUser.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
            }
            else
            {
                objUser.ModifiedDate = DateTime.Now;
            }
            objUser.ModifiedBy = dr["ModifiedBy"].ToString();
            if (dr["LastUpdate"] != DBNull.Value)
            {
                objUser.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
            }
            else
            {
                objUser.LastUpdate = DateTime.Now;
            }
            objUser.IsLoaded = true;
            return objUser;
        }
        /// <summary>
        /// Profile code of a user, read straight from the provider (no label lookups).
        /// </summary>
        private static string ProfileCodeGet(string userName)
        {
            string profileCode = "";
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.UsersGet("UserName", ds, userName);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    profileCode = dr["ProfileCode"].ToString();
                }
            }
            ds.Clear();
            ds.Dispose();
            return profileCode;
        }
        #endregion

        #region TreatmentAuthorizations
        /// <summary>
        /// Rights of a user on one treatment: the user's profile is looked up and the call goes on
        /// as the profile form below (mode "UserTreat").
        /// </summary>
        public static TreatmentAuthorization TreatmentAuthorizationsGet(string mode, string userName, string treatmentCode, string culture)
        {
            TreatmentAuthorization objAuthorization = TreatmentAuthorizationsGet(mode, ProfileCodeGet(userName), "", treatmentCode, culture);
            objAuthorization.UserName = userName;
            return objAuthorization;
        }
        /// <summary>
        /// Rights of a profile: "UserTreat" (on a treatment) or "UpdateTreatment" (on a module).
        /// With no row, AuthorizationCode stays null.
        /// </summary>
        public static TreatmentAuthorization TreatmentAuthorizationsGet(string mode, string profileCode, string moduleCode, string treatmentCode, string culture)
        {
            TreatmentAuthorization objAuthorization = new TreatmentAuthorization();
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.TreatmentAuthorizationsGet(ds, mode, profileCode, moduleCode, treatmentCode, "");
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objAuthorization = FillTreatmentAuthorization(dr, culture);
                }
            }
            ds.Clear();
            ds.Dispose();
            return objAuthorization;
        }
        /// <summary>
        /// Rights of a user on one treatment ("UserTreat"), through the user's profile.
        /// </summary>
        public static List<TreatmentAuthorization> TreatmentAuthorizationList(string mode, string userName, string treatmentCode, string culture)
        {
            List<TreatmentAuthorization> authorizations = TreatmentAuthorizationList(mode, ProfileCodeGet(userName), "", treatmentCode, culture);
            foreach (TreatmentAuthorization objAuthorization in authorizations)
            {
                objAuthorization.UserName = userName;
            }
            return authorizations;
        }
        /// <summary>
        /// Modes "AllTreat", "ModuleTreat", "ProfileCode", "AccesOnlyProfileCode" (moduleCode carries
        /// an intervening key there), "NewProfileCode".
        /// </summary>
        public static List<TreatmentAuthorization> TreatmentAuthorizationList(string mode, string profileCode, string moduleCode, string treatmentCode, string culture)
        {
            List<TreatmentAuthorization> authorizations = new List<TreatmentAuthorization>();
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.TreatmentAuthorizationsList(ds, mode, profileCode, moduleCode, treatmentCode, "");
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    authorizations.Add(FillTreatmentAuthorization(dr, culture));
                }
            }
            ds.Clear();
            ds.Dispose();
            return authorizations;
        }
        public static void TreatmentAuthorizationsInsert(string mode, TreatmentAuthorization objAuthorization)
        {
            UsersProvider.Instance.TreatmentAuthorizationsInsert(mode, objAuthorization.ProfileCode, objAuthorization.ModuleCode,
                objAuthorization.TreatmentCode, objAuthorization.AuthorizationCode,
                objAuthorization.CreatedBy, objAuthorization.CreatedDate, objAuthorization.ModifiedBy, objAuthorization.ModifiedDate, objAuthorization.LastUpdate);
        }
        public static void TreatmentAuthorizationsDelete(string mode, TreatmentAuthorization objAuthorization)
        {
            UsersProvider.Instance.TreatmentAuthorizationsDelete(mode, objAuthorization.ProfileCode, objAuthorization.ModuleCode,
                objAuthorization.TreatmentCode, objAuthorization.AuthorizationCode);
        }
        /// <summary>
        /// As CommunManager's counts: true unless the Count returned is "0".
        /// </summary>
        public static bool TreatmentAuthorizationsCount(string mode, string profileCode, string moduleCode, string treatmentCode)
        {
            bool isThere = true;
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.TreatmentAuthorizationsCount(mode, ds, profileCode, moduleCode, treatmentCode);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    if (dr["Count"].ToString() == "0") isThere = false;
                }
            }
            ds.Clear();
            ds.Dispose();
            return isThere;
        }
        private static TreatmentAuthorization FillTreatmentAuthorization(DataRow dr, string culture)
        {
            TreatmentAuthorization objAuthorization = new TreatmentAuthorization();
            objAuthorization.ProfileCode = dr["ProfileCode"].ToString();
            objAuthorization.ProfileLabel = dr["ProfileLabel"].ToString();
            objAuthorization.UserName = dr["UserName"].ToString();
            objAuthorization.ModuleCode = dr["ModuleCode"].ToString();
            objAuthorization.ModuleLabel = CommunManager.ReferencesGetLabel("KeyCode", objAuthorization.ModuleCode, "MNUMODULE", culture);
            objAuthorization.TreatmentCode = dr["TreatmentCode"].ToString();
            objAuthorization.TreatmentLabel = CommunManager.ReferencesGetLabel("KeyCode", objAuthorization.TreatmentCode, "MNUTREAT", culture);
            objAuthorization.AuthorizationCode = dr["AuthorizationCode"].ToString();
            objAuthorization.AuthorizationLabel = CommunManager.ReferencesGetLabel("KeyCode", objAuthorization.AuthorizationCode, "AUTHORIZATION", culture);
            if (dr["CreatedDate"] != DBNull.Value)
            {
                objAuthorization.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
            }
            else
            {
                objAuthorization.CreatedDate = DateTime.Now;
            }
            objAuthorization.CreatedBy = dr["CreatedBy"].ToString();
            if (dr["ModifiedDate"] != DBNull.Value)
            {
                objAuthorization.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
            }
            else
            {
                objAuthorization.ModifiedDate = DateTime.Now;
            }
            objAuthorization.ModifiedBy = dr["ModifiedBy"].ToString();
            if (dr["LastUpdate"] != DBNull.Value)
            {
                objAuthorization.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
            }
            else
            {
                objAuthorization.LastUpdate = DateTime.Now;
            }
            objAuthorization.IsLoaded = true;
            return objAuthorization;
        }
        #endregion

        #region ProjectAuthorizations
        // A project authorization belongs to a user known by his intervening key
        // (ProjectAuthorization has no user name): the key is sent as @UserName. The provider adds
        // the signed-in user's own key as @InterveningKey.

        /// <summary>
        /// Project rights of one user (mode "UserName").
        /// </summary>
        public static List<ProjectAuthorization> ProjectAuthorizationList(string mode, string interveningKey, string projectCode, string culture)
        {
            List<ProjectAuthorization> authorizations = new List<ProjectAuthorization>();
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.ProjectAuthorizationsList(ds, mode, interveningKey, projectCode);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    ProjectAuthorization objAuthorization = new ProjectAuthorization();
                    objAuthorization.InterveningKey = dr["InterveningKey"].ToString();
                    objAuthorization.FullName = dr["FullName"].ToString();
                    objAuthorization.ProjectCode = dr["ProjectCode"].ToString();
                    objAuthorization.ProjectLabel = dr["ProjectLabel"].ToString();
                    objAuthorization.AuthorizationCode = dr["AuthorizationCode"].ToString();
                    objAuthorization.AuthorizationLabel = CommunManager.ReferencesGetLabel("KeyCode", objAuthorization.AuthorizationCode, "AUTHORIZATION", culture);
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        objAuthorization.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objAuthorization.CreatedDate = DateTime.Now;
                    }
                    objAuthorization.CreatedBy = dr["CreatedBy"].ToString();
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objAuthorization.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objAuthorization.ModifiedDate = DateTime.Now;
                    }
                    objAuthorization.ModifiedBy = dr["ModifiedBy"].ToString();
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objAuthorization.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objAuthorization.LastUpdate = DateTime.Now;
                    }
                    authorizations.Add(objAuthorization);
                }
            }
            ds.Clear();
            ds.Dispose();
            return authorizations;
        }
        public static void ProjectAuthorizationsInsert(string mode, ProjectAuthorization objAuthorization)
        {
            UsersProvider.Instance.ProjectAuthorizationsInsert(mode, objAuthorization.InterveningKey, objAuthorization.ProjectCode,
                objAuthorization.AuthorizationCode,
                objAuthorization.CreatedBy, objAuthorization.CreatedDate, objAuthorization.ModifiedBy, objAuthorization.ModifiedDate, objAuthorization.LastUpdate);
        }
        public static void ProjectAuthorizationsDelete(string mode, ProjectAuthorization objAuthorization)
        {
            UsersProvider.Instance.ProjectAuthorizationsDelete(mode, objAuthorization.InterveningKey, objAuthorization.ProjectCode);
        }
        /// <summary>
        /// Mode "InterveningKey" counts the signed-in user's rows on the project (DESABLED or VISU:
        /// the manager has none); true, the user may change the project, when the Count is "0".
        /// </summary>
        public static bool ProjectAuthorizationsCount(string mode, string interveningKey, string projectCode)
        {
            bool isThere = true;
            DataSet ds = new DataSet();
            ds = UsersProvider.Instance.ProjectAuthorizationsCount(mode, ds, interveningKey, projectCode);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    if (dr["Count"].ToString() != "0") isThere = false;
                }
            }
            ds.Clear();
            ds.Dispose();
            return isThere;
        }
        #endregion
    }
}
