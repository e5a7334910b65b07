/*
 * Sends each provider call to one SQL Server stored procedure. The calls cover event report
 * details, quota headers and details, an archive run, batch treatments and quota patients. Each
 * method builds a fixed-size SqlParameter array in a set order and runs it through the SqlHelper
 * data block on the shared _cnn. Any SqlException goes to HandleError, together with that array
 * and the procedure name. Writes use ExecuteNonQuery, reads return ExecuteDataset's DataSet, and
 * BatchTreatmentsGetValue returns a scalar. The event-report and quota header/detail methods also
 * read InterveningKey from the current web profile, so they need a live request; the archive,
 * batch-treatment and quota-patient methods send only their own arguments.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Web;
using System.Web.Security;

using System.Security.Cryptography;

using System.Data.Sql;

namespace Privetec.Providers
{
    /// <summary>
    /// Projects - DataProvider for SQL Server.
    /// </summary>	
    public partial class SqlProjectProvider : ProjectProvider
    {

        #region 'Archieve by system: ([Event Reports Details]) Start'


        /// <summary>
        /// ลบ ข้อมูล ใน eventReport (ลบ ตาม projectCode , ReportCode , PatientCode , keyWord , FieldCode )
        /// </summary>
        public override void EventReportsDetailsDelete(string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode)
        {


            // The array length must equal the number of slots filled below. For stored procedure
            // calls SqlClient binds parameters by name, so each name here must match the
            // procedure's parameter name exactly.
            SqlParameter[] arParams = new SqlParameter[7];
            arParams[0] = new SqlParameter("@Mode", mode);
            // The current user's profile value goes in as @InterveningKey here, while the quota
            // header and detail methods send it as @ProjectInterveningKey. This runs before the
            // try, so a missing HttpContext or a null profile entry throws NullReferenceException
            // straight to the caller instead of reaching HandleError.
            arParams[1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@ReportCode", reportCode);
            arParams[4] = new SqlParameter("@PatientCode", patientCode);
            // A null string argument is not turned into DBNull.Value. SqlClient then treats the
            // parameter as not supplied, so the procedure uses its default for it, or raises a
            // SqlException if it has none.
            arParams[5] = new SqlParameter("@keyWord", keyWord);
            arParams[6] = new SqlParameter("@FieldCode", fieldCode);

            // Only SqlException is caught here; any other exception thrown by the helper
            // propagates unchanged.
            try
            {
                // ExecuteNonQuery's affected-row count is discarded, so a delete that matches no
                // rows returns exactly like one that removes many.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsDetailsDelete", arParams);
            }
            catch (SqlException ex)
            {
                // Nothing follows this call, so whether the caller ever learns of the failure is
                // decided entirely by HandleError.
                this.HandleError(arParams, ex, "BELVONIA_EventReportsDetailsDelete");
            }
        }




        /// <summary>
        /// ส่ง ข้อมูลออก ตาม parameter ที่รับมา ( Get eventReport : ตาม projectCode , ReportCode , PatientCode , keyWord , FieldCode  )
        /// </summary>
        public override DataSet EventReportsDetailsGet(DataSet ds, string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode)
        {

            // These are the same seven parameters, in the same order, as EventReportsDetailsDelete
            // and EventReportsDetailsCount; only the procedure name differs.
            SqlParameter[] arParams = new SqlParameter[7];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@ReportCode", reportCode);
            arParams[4] = new SqlParameter("@PatientCode", patientCode);
            arParams[5] = new SqlParameter("@keyWord", keyWord);
            arParams[6] = new SqlParameter("@FieldCode", fieldCode);

            try
            {
                // ExecuteDataset returns a new DataSet that replaces the argument rather than
                // filling it, so tables already in the caller's DataSet are not part of the
                // result.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsDetailsGet", arParams);
            }
            catch (SqlException ex)
            {
                // If HandleError returns instead of throwing, ds still holds whatever the caller
                // passed in, possibly null.
                this.HandleError(arParams, ex, "BELVONIA_EventReportsDetailsGet");
            }

            // The result is either the freshly loaded DataSet or, after a handled SqlException,
            // the caller's original object; callers cannot tell the two apart from the return
            // value alone.
            return ds;
        }


        /// <summary>
        /// ส่ง ข้อมูลออก ตาม parameter ที่รับมา ( List eventReport : ตาม projectCode , ReportCode , PatientCode , keyWord )
        /// </summary>
        public override DataSet EventReportsDetailsList(DataSet ds, string mode, string projectCode, string reportCode, string patientCode, string keyWord)
        {

            // The array holds six entries because the list takes no field code, unlike Get and
            // Count, which send @FieldCode at index 6.
            SqlParameter[] arParams = new SqlParameter[6];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@ReportCode", reportCode);
            arParams[4] = new SqlParameter("@PatientCode", patientCode);
            arParams[5] = new SqlParameter("@keyWord", keyWord);

            try
            {
                // As in Get, the loaded DataSet replaces the one passed in, and the same keys
                // except the field code scope the rows.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsDetailsList", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_EventReportsDetailsList");
            }

            // On a handled SqlException this returns the caller's DataSet unchanged.
            return ds;



        }





        /// <summary>
        /// ส่ง ข้อมูล จำนวนรายการ ออก ตาม parameter ที่รับมา  ( Count eventReport : ตาม projectCode , ReportCode , PatientCode , keyWord , FieldCode  )
        /// </summary>
        public override DataSet EventReportsDetailsCount(DataSet ds, string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode)
        {
            // The count comes back inside a DataSet rather than as a number. Callers read it from
            // whatever table and column the procedure selects.
            SqlParameter[] arParams = new SqlParameter[7];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@ReportCode", reportCode);
            arParams[4] = new SqlParameter("@PatientCode", patientCode);
            arParams[5] = new SqlParameter("@keyWord", keyWord);
            arParams[6] = new SqlParameter("@FieldCode", fieldCode);

            try
            {
                // ExecuteDataset is used even for a count, so the value arrives as a row in the
                // first table rather than through ExecuteScalar.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EventReportsDetailsCount", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_EventReportsDetailsCount");
            }

            // Returns the loaded DataSet, or the caller's original one after a handled
            // SqlException.
            return ds;

        }



        #endregion


        #region 'Quotas Header: ([Quotas Header]) Start'

        /// <summary>
        /// บันทึก : Quotas Header 
        /// </summary>
        public override void QuotasHeadersInsert(string mode, string projectCode, string interveningKey, int livredQuantity, int offeredQuantity, int neededQuantity, int neededNearQuantity, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {

            // The array holds thirteen entries, indices 0 to 12. Adding a column means enlarging
            // the array and appending the new parameter; otherwise the assignment throws
            // IndexOutOfRangeException.
            SqlParameter[] arParams = new SqlParameter[13];
            arParams[0] = new SqlParameter("@Mode", mode);
            // The logged-in user's profile key fills @ProjectInterveningKey, and the
            // interveningKey argument fills @InterveningKey. A header is therefore addressed by
            // project code, current profile key and target key together.
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);
            // The int quantities infer SqlDbType.Int. They are not range-checked here, so zero or
            // negative values go straight to the procedure.
            arParams[4] = new SqlParameter("@LivredQuantity", livredQuantity);
            arParams[5] = new SqlParameter("@OfferedQuantity", offeredQuantity);
            arParams[6] = new SqlParameter("@NeededQuantity", neededQuantity);
            arParams[7] = new SqlParameter("@NeededNearQuantity", neededNearQuantity);
            // DateTime values infer SqlDbType.DateTime, which rejects years before 1753. Passing
            // DateTime.MinValue fails on execute with a SqlTypeException, which is not a
            // SqlException and so is not handled by the catch below.
            arParams[8] = new SqlParameter("@CreatedDate", createdDate);
            arParams[9] = new SqlParameter("@CreatedBy", createdBy);
            arParams[10] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParams[11] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParams[12] = new SqlParameter("@LastUpdate", lastUpdate);


            try
            {
                // No row count or identity is read back; success is signalled only by the absence
                // of an exception.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasHeadersInsert", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasHeadersInsert");
            }


        }

        /// <summary>
        ///  แก้ไข : Quotas Header
        /// </summary>
        public override void QuotasHeadersUpdate(string mode, string projectCode, string interveningKey, int livredQuantity, int offeredQuantity, int neededQuantity, int neededNearQuantity, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {

            // The array holds eleven entries because @CreatedDate and @CreatedBy are not part of
            // the update call. Indices 8 to 10 therefore hold the modification fields, not the
            // insert's 10 to 12.
            SqlParameter[] arParams = new SqlParameter[11];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);
            arParams[4] = new SqlParameter("@LivredQuantity", livredQuantity);
            arParams[5] = new SqlParameter("@OfferedQuantity", offeredQuantity);
            arParams[6] = new SqlParameter("@NeededQuantity", neededQuantity);
            arParams[7] = new SqlParameter("@NeededNearQuantity", neededNearQuantity);
            arParams[8] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParams[9] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParams[10] = new SqlParameter("@LastUpdate", lastUpdate);

            try
            {
                // The update is matched by the same project, profile key and interveningKey that
                // Insert wrote.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasHeadersUpdate", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasHeadersUpdate");
            }


        }

        /// <summary>
        /// ลบ : Quotas Header
        /// </summary>
        public override void QuotasHeadersDelete(string mode, string projectCode, string interveningKey)
        {

            // The header is removed by project and interveningKey. Whether the matching detail
            // rows are removed too depends on BELVONIA_QuotasHeadersDelete.
            SqlParameter[] arParams = new SqlParameter[4];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);

            try
            {
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasHeadersDelete", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasHeadersDelete");
            }


        }

        /// <summary>
        /// Reads one quota header using the same three keys Delete uses: project code, the current
        /// profile key and the target interveningKey. The loaded DataSet replaces the argument, and
        /// the argument comes back after a handled SqlException.
        /// </summary>
        public override DataSet QuotasHeadersGet(DataSet ds, string mode, string projectCode, string interveningKey)
        {

            SqlParameter[] arParams = new SqlParameter[4];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);

            try
            {
                // ExecuteDataset builds a new DataSet here rather than filling the one passed in.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasHeadersGet", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasHeadersGet");
            }

            return ds;
        }

        /// <summary>
        /// Lists the quota headers of one project within the current profile's scope. No target
        /// interveningKey is sent, so the array has three entries.
        /// </summary>
        public override DataSet QuotasHeadersList(DataSet ds, string mode, string projectCode)
        {


            SqlParameter[] arParams = new SqlParameter[3];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);


            try
            {
                // The result holds every header row the procedure selects for that project and
                // profile key.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasHeadersList", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasHeadersList");
            }

            return ds;
        }

        #endregion


        #region 'Quotas Details: ([Quotas Details]) Start'


        /// <summary>
        /// บันทึก : Quotas Details
        /// </summary>
        public override void QuotasDetailsInsert(string mode, string projectCode, string interveningKey, int livredQuantity, DateTime livredDate, string livredBy, string structCode, string livredIn, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {

            // The array holds fourteen entries. A detail row adds @LivredDate, @LivredBy,
            // @StructCode and @LivredIn to the header's addressing keys, and keeps only one
            // quantity.
            SqlParameter[] arParams = new SqlParameter[14];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);
            arParams[4] = new SqlParameter("@LivredQuantity", livredQuantity);
            // QuotasDetailsGet and QuotasDetailsDelete address a detail by project, profile key,
            // interveningKey and this same date, so a caller must keep the exact DateTime passed
            // here to reach the row again.
            arParams[5] = new SqlParameter("@LivredDate", livredDate);
            arParams[6] = new SqlParameter("@LivredBy", livredBy);
            arParams[7] = new SqlParameter("@StructCode", structCode);
            arParams[8] = new SqlParameter("@LivredIn", livredIn);
            arParams[9] = new SqlParameter("@CreatedDate", createdDate);
            arParams[10] = new SqlParameter("@CreatedBy", createdBy);
            arParams[11] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParams[12] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParams[13] = new SqlParameter("@LastUpdate", lastUpdate);

            try
            {
                // This is a write-only call, and any result the procedure selects is discarded.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasDetailsInsert", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasDetailsInsert");
            }



        }

        /// <summary>
        /// แก้ไข สัดส่วนที่ส่งมอบ: Quotas Details
        /// </summary>
        public override void QuotasDetailsUpdate(string mode, string projectCode, string interveningKey, int livredQuantity, DateTime livredDate, string livredBy, string structCode, string livredIn, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {

            // The array holds twelve entries. As with the header update, the creation pair is left
            // out, so the modification fields sit at indices 9 to 11.
            SqlParameter[] arParams = new SqlParameter[12];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);
            arParams[4] = new SqlParameter("@LivredQuantity", livredQuantity);
            arParams[5] = new SqlParameter("@LivredDate", livredDate);
            arParams[6] = new SqlParameter("@LivredBy", livredBy);
            arParams[7] = new SqlParameter("@StructCode", structCode);
            arParams[8] = new SqlParameter("@LivredIn", livredIn);
            arParams[9] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParams[10] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParams[11] = new SqlParameter("@LastUpdate", lastUpdate);

            try
            {
                // livredDate travels as a value to store, and also lies among the fields the
                // procedure can match on.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasDetailsUpdate", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasDetailsUpdate");
            }

        }

        /// <summary>
        /// ลบสัดส่วนที่ส่งมอบ: Quotas Details
        /// </summary>
        public override void QuotasDetailsDelete(string mode, string projectCode, string interveningKey, DateTime livredDate)
        {

            // Five keys identify one delivery: the mode, the current profile key, the project
            // code, the interveningKey and the delivery date.
            SqlParameter[] arParams = new SqlParameter[5];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);
            arParams[4] = new SqlParameter("@LivredDate", livredDate);

            try
            {
                // The deleted-row count is not read, so a date that matches nothing returns
                // silently.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasDetailsDelete", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasDetailsDelete");
            }



        }

        /// <summary>
        /// ดึงข้อมูล สัดส่วนที่ส่งมอบ : Quotas Details
        /// </summary>
        public override DataSet QuotasDetailsGet(DataSet ds, string mode, string projectCode, string interveningKey, DateTime livredDate)
        {

            // The keys are identical to QuotasDetailsDelete, so a row found here is the one that
            // call would remove.
            SqlParameter[] arParams = new SqlParameter[5];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);
            arParams[4] = new SqlParameter("@LivredDate", livredDate);

            try
            {
                // The loaded DataSet replaces the argument, and the caller's object comes back
                // after a handled SqlException.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasDetailsGet", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasDetailsGet");
            }

            return ds;
        }

        /// <summary>
        /// ดึงข้อมูล รายการ สัดส่วนที่ส่งมอบ : Quotas Details
        /// </summary>
        public override DataSet QuotasDetailsList(DataSet ds, string mode, string projectCode, string interveningKey)
        {

            // No date is sent, so the procedure receives only the project and target-key pair
            // together with the profile key.
            SqlParameter[] arParams = new SqlParameter[4];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectInterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString());
            arParams[2] = new SqlParameter("@ProjectCode", projectCode);
            arParams[3] = new SqlParameter("@InterveningKey", interveningKey);

            try
            {
                // The returned DataSet holds whatever rows the procedure selects for those keys.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasDetailsList", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_QuotasDetailsList");
            }

            return ds;

        }


        #endregion

        #region 'Achive: ([Archive]) Start'

        /// <summary>
        /// คนไข้ แบบรายวัน , สัดส่วนผลงาน
        ///  
        ///    - 'Status1: จำนวนคนไข้ใหม่ตามสัดส่วนที่ BELVONIA เข้าไปทำ
        ///    - 'Status2: จำนวนคนไข้เก่าตามสัดส่วนที่ BELVONIA เข้าไปทำ
        ///    - 'Status3: จำนวนคนไข้รายไหม่ที่ BELVONIA ไม่ได้เข้าไปทำ
        ///    - 'Status4: จำนวนคนไข้ที่เก่าที่ BELVONIA ไม่ได้เข้าไปทำ
        ///    - 'Status5: ผลงานของเพจซะ
        /// 
        /// </summary>
        public override void Archive(string mode, string projectCode)
        {



            // Only the mode and the project code are sent. No profile key is read, so this call
            // does not depend on HttpContext and is not scoped to the current user's
            // InterveningKey.
            SqlParameter[] arParams = new SqlParameter[2];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectCode", projectCode);

            try
            {
                // Archive and ArchiveList run the same procedure with identical parameters; this
                // one discards any result set the procedure produces.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_Archive", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_Archive");
            }
        }


        /// <summary>
        /// คนไข้ แบบรายวัน , สัดส่วนผลงาน
        /// </summary>
        public override DataSet ArchiveList(DataSet ds, string mode, string projectCode)
        {



            // These are the same two parameters as Archive, in the same order.
            SqlParameter[] arParams = new SqlParameter[2];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectCode", projectCode);

            try
            {
                // The procedure is the same one Archive calls, but its result sets are loaded into
                // a new DataSet that replaces the argument.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_Archive", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_Archive");
            }

            // After a handled SqlException the caller's original DataSet is returned.
            return ds;
        }

        #endregion

        #region 'Batch Treatments: ([Batch/Treatments]) ที่ Visit End - Start'


        /// <summary>
        /// การเข้าพบผู้ป่วย
        /// </summary>
        public override void BatchTreatments(string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey)
        {


            // BatchTreatments, BatchTreatmentsList and BatchTreatmentsGetValue all call
            // BELVONIA_BatchTreatments with the same seven parameters in the same order; they differ
            // only in how the result is read: discarded, as a DataSet, or as a single value.
            SqlParameter[] arParams = new SqlParameter[7];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectCode", projectCode);
            arParams[2] = new SqlParameter("@PatientCode", patientCode);
            arParams[3] = new SqlParameter("@FormCode", formCode);
            // The follow-up date infers SqlDbType.DateTime, so the 1753 lower bound described for
            // the quota dates applies here too.
            arParams[4] = new SqlParameter("@FollowUpDate", followUpDate);
            arParams[5] = new SqlParameter("@DoctorKey", doctorKey);
            arParams[6] = new SqlParameter("@UserKey", userKey);

            try
            {
                // Any result the procedure returns is discarded; use BatchTreatmentsList or
                // BatchTreatmentsGetValue to read it.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_BatchTreatments", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_BatchTreatments");
            }




        }


        /// <summary>
        /// การเข้าพบผู้ป่วย
        /// </summary>
        public override DataSet BatchTreatmentsList(DataSet ds, string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey)
        {

            SqlParameter[] arParams = new SqlParameter[7];
            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectCode", projectCode);
            arParams[2] = new SqlParameter("@PatientCode", patientCode);
            arParams[3] = new SqlParameter("@FormCode", formCode);
            arParams[4] = new SqlParameter("@FollowUpDate", followUpDate);
            arParams[5] = new SqlParameter("@DoctorKey", doctorKey);
            arParams[6] = new SqlParameter("@UserKey", userKey);

            try
            {
                // The loaded DataSet replaces the one passed in.
                ds = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_BatchTreatments", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_BatchTreatments");
            }

            return ds;
        }

        /// <summary>
        /// การเข้าพบผู้ป่วย
        /// </summary>
        public override object BatchTreatmentsGetValue(string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey)
        {


            // result starts as null, so after a handled SqlException the method returns null.
            object result = null;

            SqlParameter[] arParams = new SqlParameter[7];


            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectCode", projectCode);
            arParams[2] = new SqlParameter("@PatientCode", patientCode);
            arParams[3] = new SqlParameter("@FormCode", formCode);
            arParams[4] = new SqlParameter("@FollowUpDate", followUpDate);
            arParams[5] = new SqlParameter("@DoctorKey", doctorKey);
            arParams[6] = new SqlParameter("@UserKey", userKey);



            try
            {
                // ExecuteScalar yields the first column of the first row of the first result set.
                // A procedure that returns no rows gives null, and a SQL NULL arrives as
                // DBNull.Value, so callers must check for both.
                result = Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteScalar(_cnn, CommandType.StoredProcedure, "BELVONIA_BatchTreatments", arParams);
            }
            catch (SqlException ex)
            {
                this.HandleError(arParams, ex, "BELVONIA_BatchTreatments");
            }


            // The value is returned as object, and the caller casts it to whatever type the
            // procedure selects.
            return result;
        }


        #endregion

        #region 'Quotas Patients: ([Quotas Patients]) Start'

        /// <summary>
        /// The method to add po into QuotasPatients
        /// </summary>
        public override void QuotasPatientsInsert(string mode, string projectCode, string patientCode, string doctorKey, string formCode, double offeredQuantity, DateTime quotasDate, string comment, string isOutVisiteFlagCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // The array holds fourteen entries and no profile key, so the row is identified only
            // through the arguments and the call works without a profile value.
            SqlParameter[] arParams = new SqlParameter[14];

            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectCode", projectCode);
            arParams[2] = new SqlParameter("@PatientCode", patientCode);
            arParams[3] = new SqlParameter("@DoctorKey", doctorKey);
            arParams[4] = new SqlParameter("@FormCode", formCode);
            // offeredQuantity is a double, so it infers SqlDbType.Float, unlike the int quantities
            // of the quota headers. A value such as 1.5 is sent unchanged.
            arParams[5] = new SqlParameter("@OfferedQuantity", offeredQuantity);
            arParams[6] = new SqlParameter("@QuotasDate", quotasDate);
            arParams[7] = new SqlParameter("@Comment", comment);
            arParams[8] = new SqlParameter("@IsOutVisiteFlagCode", isOutVisiteFlagCode);
            arParams[9] = new SqlParameter("@CreatedDate", createdDate);
            arParams[10] = new SqlParameter("@CreatedBy", createdBy);
            arParams[11] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParams[12] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParams[13] = new SqlParameter("@LastUpdate", lastUpdate);



            try
            {
                // Nothing is read back; success means only that no exception was raised.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasPatientsInsert", arParams);

            }
            catch (SqlException ex)
            {

                this.HandleError(arParams, ex, "BELVONIA_QuotasPatientsInsert");
            }


        }

        /// <summary>
        /// The method to edit po into QuotasPatients
        /// </summary>
        public override void QuotasPatientsUpdate(string mode, string projectCode, string patientCode, string doctorKey, string formCode, double offeredQuantity, DateTime quotasDate, string comment, string isOutVisiteFlagCode, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // The array holds twelve entries. As in the other updates, the creation pair is not
            // sent, so the modification fields occupy indices 9 to 11.
            SqlParameter[] arParams = new SqlParameter[12];

            arParams[0] = new SqlParameter("@Mode", mode);
            arParams[1] = new SqlParameter("@ProjectCode", projectCode);
            arParams[2] = new SqlParameter("@PatientCode", patientCode);
            arParams[3] = new SqlParameter("@DoctorKey", doctorKey);
            arParams[4] = new SqlParameter("@FormCode", formCode);
            arParams[5] = new SqlParameter("@OfferedQuantity", offeredQuantity);
            arParams[6] = new SqlParameter("@QuotasDate", quotasDate);
            arParams[7] = new SqlParameter("@Comment", comment);
            arParams[8] = new SqlParameter("@IsOutVisiteFlagCode", isOutVisiteFlagCode);
            // modifiedDate is bound by the same DateTime rules as the other dates, so
            // DateTime.MinValue fails before the procedure runs.
            arParams[9] = new SqlParameter("@ModifiedDate", modifiedDate);
            arParams[10] = new SqlParameter("@ModifiedBy", modifiedBy);
            arParams[11] = new SqlParameter("@LastUpdate", lastUpdate);

            try
            {
                // The update reuses the insert's identifying arguments: project, patient, doctor,
                // form and quota date.
                Privetec.ApplicationBlocks.Data.SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_QuotasPatientsUpdate", arParams);

            }
            catch (SqlException ex)
            {

                this.HandleError(arParams, ex, "BELVONIA_QuotasPatientsUpdate");
            }


        }

        #endregion

    }

}
