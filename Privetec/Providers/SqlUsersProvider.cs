/*
 * Implements the UsersProvider operations for users, treatment authorizations and project
 * authorizations against SQL Server, with one stored procedure per operation. Initialize stores
 * the connection string. Each later call builds a SqlParameter array from its arguments and hands
 * it, with the procedure name, to SqlHelper. Write calls discard the result, while Get, List and
 * Count calls return the DataSet it produces. The project-authorization calls also add an
 * @InterveningKey taken from the current request's profile instead of from their arguments. A
 * SqlException from the procedure call is caught and rethrown by HandleError as a plain Exception
 * whose message lists the procedure and every parameter value.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Specialized;
using System.Configuration.Provider;
using System.Web;
namespace Privetec.Providers
{
    /// <summary>
    /// Its only state is the connection string set by Initialize. Each public method maps its
    /// arguments to stored-procedure parameters by name, and SqlClient binds stored-procedure
    /// parameters by name, so the order inside each array does not matter but every name must match
    /// the procedure's own parameter.
    /// </summary>
    internal class SqlUsersProvider : UsersProvider
    {
        /// <summary>
        /// Connection string used by every SqlHelper call; it has no usable value until Initialize
        /// runs, because Initialize is the only place that assigns it.
        /// </summary>
        private string _cnn = string.Empty;
        /// <summary>
        /// Does no setup, so Initialize must be called before any data method, or every call runs
        /// without a configured connection string.
        /// </summary>
        public SqlUsersProvider()
        {
        }
        /// <summary>
        /// Only the connectionString entry is read. If that entry is missing, the
        /// NameValueCollection indexer returns null and the ToString call throws
        /// NullReferenceException, so a bad configuration fails here rather than on the first
        /// query.
        /// </summary>
        public override void Initialize(string name, System.Collections.Specialized.NameValueCollection configValue)
        {
            //Initialize SqlProvider variables from the Web.Config information
            _cnn = configValue["connectionString"].ToString();
        }
        public override string Name
        {
            get
            {
                return null;
            }
        }
        /// <summary>
        /// Sends all 21 arguments to BELVONIA_UsersInsert. Each SqlParameter takes its SQL type
        /// from the CLR value: isConnected goes as a bit, the five DateTime arguments as datetime,
        /// and isActif as a string. A DateTime below the SQL datetime minimum, such as
        /// DateTime.MinValue, is rejected by SqlClient with SqlTypeException, which is not a
        /// SqlException and so reaches the caller without HandleError's parameter listing.
        /// </summary>
        public override void UsersInsert(string mode, string interveningKey, string userName, string languageCode, 
                                         string themeCode, string profileCode, string lastTreatmentCode, 
                                         string lastIP, string comment, string accesCode, 
                                         bool isConnected, DateTime lastLoginDate, DateTime lastLogoutDate, string IP, string isActif, string followUpFlagCode, 
                                         string createdBy , DateTime createdDate , string modifiedBy , DateTime modifiedDate , DateTime lastUpdate)
        {
            // Built before the try so HandleError can list it. A string argument left null yields
            // a parameter with a null Value, which SqlClient does not send, so the procedure
            // either applies its own default or fails with a SqlException that is rewrapped below.
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                    new SqlParameter("@InterveningKey", interveningKey), 
                    new SqlParameter("@UserName", userName),  
                    new SqlParameter("@LanguageCode", languageCode), 
                    new SqlParameter("@ThemeCode", themeCode), 
                    new SqlParameter("@ProfileCode", profileCode), 
                    new SqlParameter("@IsConnected", isConnected), 
                    new SqlParameter("@LastIP", lastIP),
                    new SqlParameter("@Comment", comment),
                    new SqlParameter("@LastTreatmentCode", lastTreatmentCode), 
                    new SqlParameter("@LastLoginDate", lastLoginDate), 
                    new SqlParameter("@LastLogoutDate", lastLogoutDate),
                    new SqlParameter("@AccesCode", accesCode),

                    new SqlParameter("@IP", IP), 
                    new SqlParameter("@IsActif", isActif), 
                    new SqlParameter("@FollowUpFlagCode", followUpFlagCode), 

                    new SqlParameter("@CreatedBy", createdBy), 
                    new SqlParameter("@CreatedDate", createdDate), 
                    new SqlParameter("@ModifiedBy", modifiedBy), 
                    new SqlParameter("@ModifiedDate", modifiedDate), 
                    new SqlParameter("@LastUpdate", lastUpdate) 
                };
            // The row count returned by ExecuteNonQuery is dropped, so a caller cannot tell
            // whether a row was written; only an exception signals failure.
            try
            {
                // Execute the command
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_UsersInsert", paramArray);
            }
            catch (SqlException exc)
            {
                // HandleError always throws, so control never continues past this catch; the
                // SqlException survives as the InnerException of the new Exception.
                HandleError(paramArray, exc, "BELVONIA_UsersInsert");
            }
        }
        /// <summary>
        /// Passes mode and userName through unchanged; which rows go is decided inside
        /// BELVONIA_UsersDelete.
        /// </summary>
        public override void UsersDelete(string mode, string userName)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                    new SqlParameter("@UserName", userName)
                };
            // A failure here produces a message with exactly two name=value lines, one for @Mode
            // and one for @UserName.
            try
            {
                // Execute the command
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_UsersDelete", paramArray);
            }
            catch (SqlException exc)
            {

                HandleError(paramArray, exc, "BELVONIA_UsersDelete");
            }
        }

        /// <summary>
        /// Takes the same 21 arguments as UsersInsert and builds a matching parameter set for
        /// BELVONIA_UsersUpdate, so the created audit values are sent on every update as well.
        /// </summary>
        public override void UsersUpdate(string mode, string interveningKey, string userName, string languageCode, 
                                         string themeCode, string profileCode, string lastTreatmentCode, 
                                         string lastIP, string comment, string accesCode, 
                                         bool isConnected, DateTime lastLoginDate, DateTime lastLogoutDate, string IP, string isActif, string followUpFlagCode, 
                                         string createdBy, DateTime createdDate, string modifiedBy, DateTime modifiedDate, DateTime lastUpdate )
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                    new SqlParameter("@interveningKey", interveningKey), 
                    new SqlParameter("@UserName", userName),  
                    new SqlParameter("@LanguageCode", languageCode), 
                    new SqlParameter("@ThemeCode", themeCode), 
                    new SqlParameter("@ProfileCode", profileCode), 
                    new SqlParameter("@IsConnected", isConnected), 
                    new SqlParameter("@LastIP", lastIP),
                    new SqlParameter("@Comment", comment),
                    new SqlParameter("@LastTreatmentCode", lastTreatmentCode), 
                    new SqlParameter("@LastLoginDate", lastLoginDate), 
                    new SqlParameter("@LastLogoutDate", lastLogoutDate),
                    new SqlParameter("@AccesCode", accesCode),

                    new SqlParameter("@IP", IP), 
                    new SqlParameter("@IsActif", isActif), 
                    new SqlParameter("@FollowUpFlagCode", followUpFlagCode), 

                    new SqlParameter("@CreatedBy", createdBy), 
                    new SqlParameter("@CreatedDate", createdDate), 
                    new SqlParameter("@ModifiedBy", modifiedBy), 
                    new SqlParameter("@ModifiedDate", modifiedDate), 
                    new SqlParameter("@LastUpdate", lastUpdate) 
                };
            // Same error path as the insert: any SqlException leaves this method only as the
            // wrapping Exception thrown by HandleError.
            try
            {
                // Execute the command
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_UsersUpdate", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_UsersUpdate");
            }
        }
        /// <summary>
        /// The ds argument is not filled. Its reference is replaced by the DataSet that SqlHelper
        /// returns, so callers must use the return value, and the caller's own variable is
        /// unchanged because ds is passed by value.
        /// </summary>
        public override DataSet UsersList(string mode, DataSet ds, string userName) 
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode),                     
                    new SqlParameter("@UserName", userName)
                };

            // Only a SqlException is caught; any other exception from SqlHelper reaches the caller
            // as is.
            try
            {
                // Execute the command
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_UsersList", paramArray);
            }
            catch (SqlException exc)
            {
                 HandleError(paramArray, exc, "BELVONIA_UsersList");
            }

            // Reached only after ExecuteDataset succeeds, because the catch always throws, so the
            // DataSet passed in is never the one returned.
            return ds;
        }
        /// <summary>
        /// Same shape as UsersList but against BELVONIA_UsersGet; the two methods differ only in
        /// the procedure name, so any difference in the rows returned comes from the procedures.
        /// </summary>
        public override DataSet UsersGet(string mode, DataSet ds, string userName)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode),                     
                    new SqlParameter("@UserName", userName)
                };

            try
            {
                // Execute the command
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_UsersGet", paramArray);
            }
            catch (SqlException exc)
            {
                 HandleError(paramArray, exc, "BELVONIA_UsersGet");
            }

            return ds;
        }
        

        // ***** TreatmentAuthorizations ***** //
        public override void TreatmentAuthorizationsDelete(string mode, string  profileCode, string moduleCode, string treatmentCode, string authorizationCode)
        {
            // Identifies the row by the profile, module, treatment and authorization codes plus
            // mode; any of these left null is not sent, leaving the procedure to apply its
            // defaults.
            SqlParameter[] paramArray = new SqlParameter[]
                {       
                    new SqlParameter("@Mode", mode),  
                    new SqlParameter("@ProfileCode", profileCode),  
                    new SqlParameter("@ModuleCode", moduleCode),  
                    new SqlParameter("@TreatmentCode", treatmentCode),  
                    new SqlParameter("@AuthorizationCode", authorizationCode)
                };
            // The delete result is discarded, like every other write in this class.
            try
            {
                // Execute the command
           
                    Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_TreatmentAuthorizationsDelete", paramArray);
              
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_TreatmentAuthorizationsDelete");
            }
        }

        /// <summary>
        /// Watch the argument order. ds comes first in this method and in the other treatment and
        /// project Get/List methods, but second in UsersList, UsersGet and both Count methods, so
        /// positional calls must be checked against each signature.
        /// </summary>
        public override DataSet TreatmentAuthorizationsGet(DataSet ds, string mode, string profileCode, string moduleCode, string treatmentCode, string authorizationCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {               
                  
                    new SqlParameter("@Mode", mode),                     
                    new SqlParameter("@ProfileCode", profileCode),
                    new SqlParameter("@ModuleCode", moduleCode),
                    new SqlParameter("@TreatmentCode", treatmentCode),
                    new SqlParameter("@AuthorizationCode", authorizationCode)
                   
                };

            // The DataSet produced by BELVONIA_TreatmentAuthorizationsGet replaces ds; its table
            // layout is whatever the procedure selects.
            try
            {
                // Execute the command
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_TreatmentAuthorizationsGet", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_TreatmentAuthorizationsGet");
            }

            return ds;
        }
        /// <summary>
        /// Ten arguments map one to one onto ten parameters, covering the four identifying codes,
        /// mode, and both the created and modified audit values.
        /// </summary>
        public override void TreatmentAuthorizationsInsert(string mode, string profileCode, string moduleCode, string treatmentCode, string authorizationCode,
                                                          string createdBy, DateTime createdDate, string modifiedBy, DateTime modifiedDate, DateTime lastUpdate)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                    new SqlParameter("@ProfileCode", profileCode), 
                    new SqlParameter("@ModuleCode", moduleCode),
                    new SqlParameter("@TreatmentCode", treatmentCode), 
                    new SqlParameter("@AuthorizationCode", authorizationCode), 
                    
                    new SqlParameter("@CreatedBy", createdBy), 
                    new SqlParameter("@CreatedDate", createdDate), 
                    new SqlParameter("@ModifiedBy", modifiedBy),    
                    new SqlParameter("@ModifiedDate", modifiedDate),   
                    new SqlParameter("@LastUpdate", lastUpdate) 
                };
            try
            {
                // Execute the command
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_TreatmentAuthorizationsInsert", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_TreatmentAuthorizationsInsert");
            }

        }

        /// <summary>
        /// Only this method adjusts an argument before sending it; the others pass their values
        /// through exactly as given.
        /// </summary>
        public override DataSet TreatmentAuthorizationsList(DataSet ds, string mode, string profileCode, string moduleCode, string treatmentCode, string authorizationCode)
        {
            // Starts non-null so that @ProfileCode always carries a value.
            string _profileCode = "";
            // A null profileCode would give a parameter that is not sent. With this substitution
            // the procedure always receives @ProfileCode: null arrives as an empty string, and a
            // code such as "ADM" arrives unchanged.
            if (profileCode != null) _profileCode = profileCode;

            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                    new SqlParameter("@ProfileCode", _profileCode), 
                    new SqlParameter("@ModuleCode", moduleCode),
                    new SqlParameter("@TreatmentCode", treatmentCode), 
                    new SqlParameter("@AuthorizationCode", authorizationCode)
                  };
            // The other three codes are still passed as given, so a null among them is not sent.
            try
            {
                // Execute the command
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_TreatmentAuthorizationsList", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_TreatmentAuthorizationsList");
            }

            return ds;
        }

        /// <summary>
        /// Updates the authorization row named by the profile, module, treatment and authorization
        /// codes, passing mode through unchanged.
        /// </summary>
        public override void TreatmentAuthorizationsUpdate(string mode, string profileCode, string moduleCode, string treatmentCode, string authorizationCode,
                                                           string createdBy , DateTime createdDate , string modifiedBy , DateTime modifiedDate , DateTime lastUpdate )
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                    new SqlParameter("@ProfileCode", profileCode), 
                    new SqlParameter("@Modulecode", moduleCode),
                    new SqlParameter("@TreatmentCode", treatmentCode),
                    new SqlParameter("@AuthorizationCode", authorizationCode), 
                   
                    new SqlParameter("@ModifiedBy", modifiedBy), 
                    new SqlParameter("@ModifiedDate", modifiedDate), 
                    new SqlParameter("@LastUpdate", lastUpdate) 
                };
            // The update result is discarded, so an update that matches no row is
            // indistinguishable from one that succeeds.
            try
            {
                // Execute the command
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_TreatmentAuthorizationsUpdate", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_TreatmentAuthorizationsUpdate");
            }

        }

        /// <summary>
        /// Returns whatever DataSet BELVONIA_TreatmentAuthorizationsCount produces; no count is
        /// extracted here, so callers read it from the returned tables themselves.
        /// </summary>
        public override DataSet TreatmentAuthorizationsCount(string mode, DataSet ds, string profileCode, string moduleCode, string treatmentCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {      
                    new SqlParameter("@Mode", mode),                    
                    new SqlParameter("@ProfileCode", profileCode), 
                    new SqlParameter("@Modulecode", moduleCode),
                    new SqlParameter("@TreatmentCode", treatmentCode)                
                };

            try
            {
                // Execute the command
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_TreatmentAuthorizationsCount", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_TreatmentAuthorizationsCount");
            }

            return ds;
        }

        // ***** ProjectAuthorizations ***** //

        public override void ProjectAuthorizationsDelete(string mode, string userName, string projectCode)
        {
            // @InterveningKey comes from the current user's profile, not from an argument, and it
            // is read while the array is built, before the try. Outside an HTTP request
            // HttpContext.Current is null, and a null profile value makes ToString fail. Either
            // case throws NullReferenceException here, which HandleError never sees.
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode),
                    new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                    new SqlParameter("@UserName", userName), 
                    new SqlParameter("@ProjectCode", projectCode), 
                };
            // Only procedure errors raised inside this try are rewrapped; profile lookup errors
            // from building the array are not.
            try
            {
                // Execute the command
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProjectAuthorizationsDelete", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_ProjectAuthorizationsDelete");
            }
        }

        public override DataSet ProjectAuthorizationsGet(DataSet ds, string mode, string userName, string projectCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]{               
                    new SqlParameter("@Mode", mode),
                    new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                    new SqlParameter("@UserName", userName),
                    new SqlParameter("@ProjectCode", projectCode),                                       
                };

            // The caller cannot query under another intervening key, because the key is fixed by
            // the profile of the requesting user.
            try
            {
                // Execute the command
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProjectAuthorizationsGet", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_ProjectAuthorizationsGet");
            }

            return ds;
        }
        /// <summary>
        /// The caller supplies the user, project and authorization but not the intervening key, so
        /// each row is written under the key of the user making the request.
        /// </summary>
        public override void ProjectAuthorizationsInsert(string mode, string userName, string projectCode, string authorizationCode,
                                                          string createdBy, DateTime createdDate, string modifiedBy, DateTime modifiedDate, DateTime lastUpdate)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                    new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                    new SqlParameter("@UserName", userName),
                    new SqlParameter("@ProjectCode", projectCode), 
                    new SqlParameter("@AuthorizationCode", authorizationCode), 
                    
                    new SqlParameter("@CreatedBy", createdBy), 
                    new SqlParameter("@CreatedDate", createdDate), 
                    new SqlParameter("@ModifiedBy", modifiedBy),    
                    new SqlParameter("@ModifiedDate", modifiedDate),   
                    new SqlParameter("@LastUpdate", lastUpdate) 
                };
            // The insert result is dropped, as in the other write methods.
            try
            {
                // Execute the command
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProjectAuthorizationsInsert", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_ProjectAuthorizationsInsert");
            }

        }

        /// <summary>
        /// Lists project authorizations for userName and projectCode, scoped by the requesting
        /// user's profile key.
        /// </summary>
        public override DataSet ProjectAuthorizationsList(DataSet ds, string mode, string userName, string projectCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                    new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                    new SqlParameter("@UserName", userName), 
                    new SqlParameter("@ProjectCode", projectCode)
                };
            // A SqlException here is reported with all four parameters, including the intervening
            // key read from the profile.
            try
            {
                // Execute the command
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProjectAuthorizationsList", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_ProjectAuthorizationsList");
            }

            return ds;
        }

        /// <summary>
        /// Its narrower signature carries only the modified audit values, so only those are sent
        /// alongside the identifying values.
        /// </summary>
        public override void ProjectAuthorizationsUpdate(string mode, string userName, string projectCode, string authorizationCode,
                                                          string modifiedBy, DateTime modifiedDate, DateTime lastUpdate)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {                        
                    new SqlParameter("@Mode", mode), 
                     new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                    new SqlParameter("@UserName", userName),  
                    new SqlParameter("@ProjectCode", projectCode), 
                    new SqlParameter("@AuthorizationCode", authorizationCode), 
                   
                    new SqlParameter("@ModifiedBy", modifiedBy), 
                    new SqlParameter("@ModifiedDate", modifiedDate), 
                    new SqlParameter("@LastUpdate", lastUpdate) 
                };
            // The update result is discarded; only an exception signals failure.
            try
            {
                // Execute the command
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProjectAuthorizationsUpdate", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_ProjectAuthorizationsUpdate");
            }

        }

        /// <summary>
        /// Mode comes before ds here, unlike ProjectAuthorizationsGet and
        /// ProjectAuthorizationsList.
        /// </summary>
        public override DataSet ProjectAuthorizationsCount(string mode, DataSet ds, string userName, string projectCode)
        {
            SqlParameter[] paramArray = new SqlParameter[]
                {      
                    new SqlParameter("@Mode", mode),                    
                    new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()), 
                    new SqlParameter("@UserName", userName),
                    new SqlParameter("@ProjectCode", projectCode)                
                };

            // Returns the procedure's DataSet as is; any count is read from its tables by the
            // caller.
            try
            {
                // Execute the command
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(this._cnn, CommandType.StoredProcedure, "BELVONIA_ProjectAuthorizationsCount", paramArray);
            }
            catch (SqlException exc)
            {
                HandleError(paramArray, exc, "BELVONIA_ProjectAuthorizationsCount");
            }

            return ds;
        }

        /// <summary>
        /// Turns a SqlException into a plain Exception whose message records the procedure and
        /// every parameter, then throws it. It never returns, which is why callers can return ds
        /// straight after their catch.
        /// </summary>
        private void HandleError(SqlParameter[] paramArray, SqlException x, string sprocName)
        {
            // The message starts with the procedure name and the server message, for example
            // "Error Executing BELVONIA_UsersGet: " followed by that message and a line break.
            string errMsg = "Error Executing " + sprocName + ": " + x.Message + " \r\n";
            // Adds one line per parameter, in array order. A null Value concatenates as nothing,
            // so with @Mode set to "A" and a null @UserName the lines read "@Mode=A" and
            // "@UserName=".
            foreach (SqlParameter param in paramArray)
            {
                errMsg += param.ParameterName + "=" + param.Value + "\r\n";
            }
            
            // Because the SqlException is wrapped in System.Exception, catch blocks for
            // SqlException above this provider no longer match. The original error, with its
            // number and server details, stays available as InnerException.
            throw new System.Exception(errMsg, x);
        }
    }
}
