/*
 * Wraps stored procedures for events, geographical sectors, work places and heritage access as
 * overrides of ProjectProvider. Each method builds a fixed SqlParameter array from its arguments
 * and runs one procedure through SqlHelper over the shared _cnn connection. Writes use
 * ExecuteNonQuery, or an ExecuteReader that is closed at once. Reads and counts return the DataSet
 * from ExecuteDataset. A SqlException goes to HandleError with the parameters and procedure name,
 * while other exceptions propagate. The event methods read the intervening key from the current
 * request's profile, so they need a live HTTP context; the others receive it from the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Privetec.ApplicationBlocks.Data;
using System.Web;


namespace Privetec.Providers
{
    public partial class SqlProjectProvider : ProjectProvider
    {
        //evenements
        public override void EventsInsert(string mode, string eventKey, string projectCode,
                                            string eventCode, string eventModeCode,
                                            string callingRoleCode, string callingKey,
                                            string concerningRoleCode, string concerningKey,
                                            DateTime eventDate, string categoryCode, string comment, string dataLink, string keyWord,
                                            string statusCode, DateTime createdDate, string createdBy,
                                            DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // The declared length, 21, must equal the number of initializers or the code does not
            // compile, so adding or removing a parameter means changing both. @InterveningKey is
            // not an argument here: it comes from the current web request's profile. If
            // HttpContext.Current is null, or the profile value is null, the line throws a
            // NullReferenceException before the try block, and nothing catches it.
            SqlParameter[] sqlParams = new SqlParameter[21] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                new SqlParameter("@EventKey", eventKey),
                new SqlParameter("@ProjectCode", projectCode),
                new SqlParameter("@EventCode", eventCode),
                new SqlParameter("@EventModeCode", eventModeCode),
                new SqlParameter("@CallingRoleCode", callingRoleCode),
                new SqlParameter("@CallingKey", callingKey),
                new SqlParameter("@ConcerningRoleCode", concerningRoleCode),
                new SqlParameter("@ConcerningKey", concerningKey),
                new SqlParameter("@EventDate", eventDate),
                new SqlParameter("@CategoryCode", categoryCode),
                new SqlParameter("@Comment", comment),
                new SqlParameter("@DataLink", dataLink),
                new SqlParameter("@KeyWord", keyWord),
                new SqlParameter("@StatusCode", statusCode),
                new SqlParameter("@CreatedDate", createdDate),
                new SqlParameter("@CreatedBy", createdBy),
                new SqlParameter("@ModifiedDate", modifiedDate),
                new SqlParameter("@ModifiedBy", modifiedBy),
                new SqlParameter("@LastUpdate", lastUpdate)
            };

            // Only SqlException is caught. Any other exception from SqlHelper, such as one raised
            // while converting a parameter value, reaches the caller unchanged.
            try
            {
                // The insert runs through a data reader that is closed immediately, so any rows
                // the procedure returns are discarded and the caller gets no key or status back.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_EventsInsert", sqlParams).Close();
            }
            catch (SqlException sqlex)
            {
                // The parameter array is passed along with the exception so HandleError can see
                // the values that were sent. If HandleError returns normally, the method returns
                // normally too, and the caller cannot tell the insert failed.
                HandleError(sqlParams, sqlex, "BELVONIA_EventsInsert");
            }
        }

        public override void EventsUpdate(string mode, string eventKey, string projectCode,
                                            string eventCode, string eventModeCode,
                                            string callingRoleCode, string callingKey,
                                            string concerningRoleCode, string concerningKey,
                                        DateTime eventDate, string categoryCode, string comment, string dataLink, string keyWord,
                                        string statusCode, DateTime modifiedDate, string modifiedBy,
                                        DateTime lastUpdate)
        {
            // Nineteen parameters: the twenty-one of EventsInsert without the two creation fields.
            // The order in the array does not need to match the procedure, because each parameter
            // is bound by name.
            SqlParameter[] sqlParams = new SqlParameter[19] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                new SqlParameter("@EventKey", eventKey),
                new SqlParameter("@ProjectCode", projectCode),
                new SqlParameter("@EventCode", eventCode),
                new SqlParameter("@EventModeCode", eventModeCode),
                new SqlParameter("@CallingRoleCode", callingRoleCode),
                new SqlParameter("@CallingKey", callingKey),
                new SqlParameter("@ConcerningRoleCode", concerningRoleCode),
                new SqlParameter("@ConcerningKey", concerningKey),
                new SqlParameter("@EventDate", eventDate),
                new SqlParameter("@CategoryCode", categoryCode),
                new SqlParameter("@Comment", comment),
                new SqlParameter("@DataLink", dataLink),
                new SqlParameter("@KeyWord", keyWord),
                new SqlParameter("@StatusCode", statusCode),
                new SqlParameter("@ModifiedDate", modifiedDate),
                new SqlParameter("@ModifiedBy", modifiedBy),
                new SqlParameter("@LastUpdate", lastUpdate)
            };

            try
            {
                // Unlike EventsInsert, this write goes through ExecuteNonQuery, so no reader needs
                // closing.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_EventsUpdate", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_EventsUpdate");
            }
        }

        /// <summary>
        /// The ds argument is only a fallback. On success it is replaced by the DataSet
        /// ExecuteDataset creates, and the caller's instance is never filled.
        /// </summary>
        public override DataSet EventsCount(string mode, DataSet ds, string eventKey)
        {
            // Only the mode, the profile's intervening key and the event key are sent. Whatever
            // count the procedure computes arrives as rows of the returned DataSet, not as a
            // return value.
            SqlParameter[] sqlParams = new SqlParameter[3] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", HttpContext.Current.Profile["InterveningKey"].ToString()),
                new SqlParameter("@EventKey", eventKey)
            };

            try
            {
                // Reassigning ds drops the caller's DataSet from this method. Callers must use the
                // returned reference, not the one they passed in.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_EventsCount", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_EventsCount");
            }
            // For example, if the caller passes an empty DataSet A and the procedure raises a
            // SqlException that HandleError absorbs, A comes back unchanged. On success a
            // different instance is returned.
            return ds;
        }

        /// <summary>
        /// Unlike the event methods, this one has no intervening key. Sectors are identified by
        /// SectorCode with the IMS and ETMS codes, all taken straight from the arguments.
        /// </summary>
        public override void GeographicalSectorsInsert(string mode, string SectorCode, string label,
                                        string ims, string etms,
                                        DateTime createdDate, string createdBy,
                                        DateTime modifiedDate, string modifiedBy,
                                        DateTime lastUpdate)
        {
            // The name "@SectorCode " is used verbatim, trailing space included, in every sector
            // method here. Any change to it has to be made consistently across all of them.
            SqlParameter[] sqlParams = new SqlParameter[10] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@SectorCode ", SectorCode),
                new SqlParameter("@Label", label),
                new SqlParameter("@IMS", ims),
                new SqlParameter("@ETMS", etms),
                new SqlParameter("@CreatedDate", createdDate),
                new SqlParameter("@CreatedBy", createdBy),
                new SqlParameter("@ModifiedDate", modifiedDate),
                new SqlParameter("@ModifiedBy", modifiedBy),
                new SqlParameter("@LastUpdate", lastUpdate)
            };

            // Unlike EventsInsert, this insert runs as a non-query, so any result set the
            // procedure returns is ignored.
            try
            {
                // The procedure name appears here and again in the catch below. Renaming the
                // procedure means editing both strings.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_GeographicalSectorsInsert", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_GeographicalSectorsInsert");
            }
        }

        /// <summary>
        /// Takes the same identifying values as the insert, but only the modification audit fields,
        /// so creation data is left to the procedure.
        /// </summary>
        public override void GeographicalSectorsUpdate(string mode, string SectorCode, string label,
                                        string ims, string etms,
                                        DateTime modifiedDate, string modifiedBy,
                                        DateTime lastUpdate)
        {
            // Eight parameters: the insert's ten without @CreatedDate and @CreatedBy.
            SqlParameter[] sqlParams = new SqlParameter[8] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@SectorCode ", SectorCode),
                new SqlParameter("@Label", label),
                new SqlParameter("@IMS", ims),
                new SqlParameter("@ETMS", etms),
                new SqlParameter("@ModifiedDate", modifiedDate),
                new SqlParameter("@ModifiedBy", modifiedBy),
                new SqlParameter("@LastUpdate", lastUpdate)
            };

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_GeographicalSectorsUpdate", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_GeographicalSectorsUpdate");
            }
        }

        /// <summary>
        /// A delete is keyed by mode, sector code, IMS and ETMS. The shown code does not check
        /// whether a matching row existed, and the method returns nothing either way.
        /// </summary>
        public override void GeographicalSectorsDelete(string mode, string SectorCode, string ims, string etms)
        {
            SqlParameter[] sqlParams = new SqlParameter[4] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@SectorCode ", SectorCode),
                new SqlParameter("@IMS", ims),
                new SqlParameter("@ETMS", etms)
            };

            try
            {
                // A delete that matches no row raises no SqlException by itself, so the method
                // returns silently in that case.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_GeographicalSectorsDelete", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_GeographicalSectorsDelete");
            }
        }

        /// <summary>
        /// Sends the same four keys as the delete. The matching rows come back as a DataSet built
        /// by ExecuteDataset.
        /// </summary>
        public override DataSet GeographicalSectorsGet(string mode, DataSet ds, string SectorCode, string ims, string etms)
        {
            SqlParameter[] sqlParams = new SqlParameter[4] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@SectorCode ", SectorCode),
                new SqlParameter("@IMS", ims),
                new SqlParameter("@ETMS", etms)
            };

            try
            {
                // On success the returned DataSet replaces whatever the caller passed in.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_GeographicalSectorsGet", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_GeographicalSectorsGet");
            }
            // Returns the new DataSet on success. After a SqlException handled without rethrow, it
            // returns the caller's original ds, which may be null.
            return ds;
        }

        /// <summary>
        /// Only the mode is sent, so any filtering of the list is left to the procedure.
        /// </summary>
        public override DataSet GeographicalSectorsList(string mode, DataSet ds)
        {
            SqlParameter[] sqlParams = new SqlParameter[1] {
                new SqlParameter("@Mode", mode)
            };

            // HandleError still receives the single-element array, keeping error reporting the
            // same as the other methods.
            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_GeographicalSectorsList", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_GeographicalSectorsList");
            }
            return ds;
        }

        /// <summary>
        /// Same four keys as GeographicalSectorsGet, sent to a different procedure. The count comes
        /// back inside the DataSet rather than as a number.
        /// </summary>
        public override DataSet GeographicalSectorsCount(string mode, DataSet ds, string SectorCode, string ims, string etms)
        {
            SqlParameter[] sqlParams = new SqlParameter[4] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@SectorCode ", SectorCode),
                new SqlParameter("@IMS", ims),
                new SqlParameter("@ETMS", etms)
            };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_GeographicalSectorsCount", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_GeographicalSectorsCount");
            }
            return ds;
        }

        /// <summary>
        /// Work places are identified by the intervening key plus a field name, field code and
        /// address code, all supplied by the caller.
        /// </summary>
        public override void WorkPlacesDelete(string mode, string interveningKey, string fieldName, string fieldCode, string adrCode)
        {
            SqlParameter[] sqlParams = new SqlParameter[5] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", interveningKey),
                new SqlParameter("@FieldName", fieldName),
                new SqlParameter("@FieldCode", fieldCode),
                new SqlParameter("@AdrCode", adrCode)
            };

            try
            {
                // Runs as a non-query. No result or affected-row count is passed back to the
                // caller.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_WorkPlacesDelete", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_WorkPlacesDelete");
            }
        }

        /// <summary>
        /// Parameters match WorkPlacesDelete one for one, so a caller can fetch and then delete a
        /// work place with the same five values.
        /// </summary>
        public override DataSet WorkPlacesGet(string mode, DataSet ds, string interveningKey, string fieldName, string fieldCode, string adrCode)
        {
            SqlParameter[] sqlParams = new SqlParameter[5] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", interveningKey),
                new SqlParameter("@FieldName", fieldName),
                new SqlParameter("@FieldCode", fieldCode),
                new SqlParameter("@AdrCode", adrCode)
            };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_WorkPlacesGet", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_WorkPlacesGet");
            }
            return ds;
        }

        public override DataSet WorkPlacesList(string mode, DataSet ds, string interveningKey, string structTypeCode, string fieldName, string fieldCode, string adrCode)
        {
            // Starts empty. It is set inside the try before the call, so a SqlException from
            // ExecuteDataset always reports the real name.
            string NomProc = "";
            SqlParameter[] sqlParams = new SqlParameter[6] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", interveningKey),
                new SqlParameter("@StructTypeCode", structTypeCode),
                new SqlParameter("@FieldName", fieldName),
                new SqlParameter("@FieldCode", fieldCode),
                new SqlParameter("@AdrCode", adrCode)
            };

            try
            {
                // The literal here and the one on the next line must stay the same. Otherwise
                // HandleError would report a name other than the procedure that ran.
                NomProc = "BELVONIA_WorkPlacesList";
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_WorkPlacesList", sqlParams);
            }
            catch (SqlException sqlex)
            {
                // Unlike the other methods, the name comes from the variable rather than a
                // repeated literal.
                HandleError(sqlParams, sqlex, NomProc);
            }
            return ds;
        }

        //WorkPlaces
        public override void WorkPlacesInsert(string mode, string interveningKey, string structTypeCode, string phone,
                                        string fieldName, string fieldCode, string adrCode,
                                        DateTime createdDate, string createdBy,
                                        DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // Twelve parameters, including @Phone and @StructTypeCode, which the Delete and Get
            // calls do not take.
            SqlParameter[] sqlParams = new SqlParameter[12] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", interveningKey),
                new SqlParameter("@StructTypeCode", structTypeCode),
                new SqlParameter("@Phone", phone),
                new SqlParameter("@FieldName", fieldName),
                new SqlParameter("@FieldCode", fieldCode),
                new SqlParameter("@AdrCode", adrCode),
                new SqlParameter("@CreatedDate", createdDate),
                new SqlParameter("@CreatedBy", createdBy),
                new SqlParameter("@ModifiedDate", modifiedDate),
                new SqlParameter("@ModifiedBy", modifiedBy),
                new SqlParameter("@LastUpdate", lastUpdate)
            };

            try
            {
                // As with EventsInsert, the procedure runs through a reader that is closed at
                // once, so any rows it returns are dropped.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_WorkPlacesInsert", sqlParams).Close();
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_WorkPlacesInsert");
            }
        }

        /// <summary>
        /// Mirrors WorkPlacesInsert without the two creation fields, giving ten parameters.
        /// </summary>
        public override void WorkPlacesUpdate(string mode, string interveningKey, string structTypeCode, string phone,
                                        string fieldName, string fieldCode, string adrCode,
                                        DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] sqlParams = new SqlParameter[10] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", interveningKey),
                new SqlParameter("@StructTypeCode", structTypeCode),
                new SqlParameter("@Phone", phone),
                new SqlParameter("@FieldName", fieldName),
                new SqlParameter("@FieldCode", fieldCode),
                new SqlParameter("@AdrCode", adrCode),
                new SqlParameter("@ModifiedDate", modifiedDate),
                new SqlParameter("@ModifiedBy", modifiedBy),
                new SqlParameter("@LastUpdate", lastUpdate)
            };

            try
            {
                // HandleError receives this procedure's name when the update raises a
                // SqlException.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_WorkPlacesUpdate", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_WorkPlacesUpdate");
            }
        }

        //access
        public override void HeritageAccesInsert(string mode, string interveningKey, string accesKey, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            // An access row is keyed by intervening key and access key, with the usual creation
            // and modification audit values.
            SqlParameter[] sqlParams = new SqlParameter[8] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", interveningKey),
                new SqlParameter("@AccesKey", accesKey),
                new SqlParameter("@CreatedDate", createdDate),
                new SqlParameter("@CreatedBy", createdBy),
                new SqlParameter("@ModifiedDate", modifiedDate),
                new SqlParameter("@ModifiedBy", modifiedBy),
                new SqlParameter("@LastUpdate", lastUpdate)
            };

            try
            {
                // Another reader that is closed at once. Its results are not examined.
                SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "BELVONIA_HeritageAccesInsert", sqlParams).Close();
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_HeritageAccesInsert");
            }
        }

        public override void HeritageAccesUpdate(string mode, string interveningKey, string accesKey, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate)
        {
            SqlParameter[] sqlParams = new SqlParameter[6] {
                new SqlParameter("@Mode", mode),
                new SqlParameter("@InterveningKey", interveningKey),
                new SqlParameter("@AccesKey", accesKey),
                new SqlParameter("@ModifiedDate", modifiedDate),
                new SqlParameter("@ModifiedBy", modifiedBy),
                new SqlParameter("@LastUpdate", lastUpdate)
            };

            try
            {
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_HeritageAccesUpdate", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_HeritageAccesUpdate");
            }
        }

        public override void HeritageAccesDelete(string mode, string interveningKey, string accesKey)
        {
            // Three keys. The Get and Count methods below send the same set, so one key pair
            // addresses a row in all three.
            SqlParameter[] sqlParams = new SqlParameter[3] {
                        new SqlParameter("@Mode", mode),
                        new SqlParameter("@InterveningKey", interveningKey),
                        new SqlParameter("@AccesKey", accesKey)
                    };

            try
            {
                // Deletes report nothing back. A failure surfaces only through HandleError or as a
                // non-SQL exception.
                SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "BELVONIA_HeritageAccesDelete", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_HeritageAccesDelete");
            }
        }

        /// <summary>
        /// Lists by intervening key alone, so every access row for that key is requested. The mode
        /// is passed to the procedure unchanged.
        /// </summary>
        public override DataSet HeritageAccesList(string mode, DataSet ds, string interveningKey)
        {
            SqlParameter[] sqlParams = new SqlParameter[2] {
                        new SqlParameter("@Mode", mode),
                        new SqlParameter("@InterveningKey", interveningKey)
                    };

            try
            {
                // The DataSet from ExecuteDataset replaces the caller's ds on success.
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_HeritageAccesList", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_HeritageAccesList");
            }
            return ds;
        }

        /// <summary>
        /// Same keys as HeritageAccesDelete. The result is a DataSet, and the caller's ds is
        /// returned only when a handled SqlException stops the call.
        /// </summary>
        public override DataSet HeritageAccesGet(string mode, DataSet ds, string interveningKey, string accesKey)
        {
            SqlParameter[] sqlParams = new SqlParameter[3] {
                        new SqlParameter("@Mode", mode),
                        new SqlParameter("@InterveningKey", interveningKey),
                        new SqlParameter("@AccesKey", accesKey)
                    };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_HeritageAccesGet", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_HeritageAccesGet");
            }
            return ds;
        }

        /// <summary>
        /// Same keys as HeritageAccesGet, but sent to the count procedure. The count is read from
        /// the returned DataSet's rows.
        /// </summary>
        public override DataSet HeritageAccesCount(string mode, DataSet ds, string interveningKey, string accesKey)
        {
            SqlParameter[] sqlParams = new SqlParameter[3] {
                        new SqlParameter("@Mode", mode),
                        new SqlParameter("@InterveningKey", interveningKey),
                        new SqlParameter("@AccesKey", accesKey)
                    };

            try
            {
                ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "BELVONIA_HeritageAccesCount", sqlParams);
            }
            catch (SqlException sqlex)
            {
                HandleError(sqlParams, sqlex, "BELVONIA_HeritageAccesCount");
            }
            // As in the other read methods, after a handled SqlException this returns the caller's
            // ds, so a null passed in comes back as null.
            return ds;
        }
    }
}
