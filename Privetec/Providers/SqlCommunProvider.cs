/*
 * Each CommunProvider operation runs as a SQL Server stored procedure call through SqlHelper, with
 * one procedure per override. Initialize stores the connectionString setting in a static field.
 * Every data method reads that field, so Initialize must run before any of them, and the last
 * value set is shared by all instances. Each method builds a SqlParameter array from its
 * arguments. Reads go through ExecuteDataset and return the DataSet it builds; writes go through
 * ExecuteNonQuery, except InterveningInsert, which uses ExecuteReader. A SqlException from the
 * call goes to HandleError, which rethrows it wrapped in an Exception whose message names the
 * procedure and lists every parameter value.
 */
using System;
using System.Collections.Specialized;
using System.Configuration.Provider;

using System.Data;
using System.Data.SqlClient;
using Privetec.ApplicationBlocks.Data;



namespace Privetec.Providers
{
/// <summary>
/// The connection string field _cnn is static, so every instance of this class reads the single
/// value last stored by Initialize. Initialize takes it from the connectionString entry of its
/// configuration collection. If that entry is missing, the indexer returns null, the ToString call
/// throws NullReferenceException, and _cnn keeps whatever it held before. The name argument passed
/// to Initialize is not stored anywhere.
/// </summary>
internal class SqlCommunProvider : CommunProvider
{
	// Define Instance Variables
	private static string _cnn = "";


    // Initialize Provider
	public override void Initialize
   (string name, NameValueCollection configValue)
    {
        // Initialize `connectionString` Value
        _cnn = configValue["connectionString"].ToString();
    }


	// define property
    public override string Name
    {
		get
		{
			// The getter returns null whatever name was passed to Initialize, because that
			// argument is never kept.
			return null;
		}
    }


    // Invoke CommunProvider.ReferencielsList Method
	public override DataSet ReferencielsList 
	(string mode , DataSet ds , string code , string keyWord) 
	{
		// sprocName is filled as the first step inside the try, before the call that can fail. Any
		// SqlException caught below is therefore reported under the procedure's real name and not
		// the initial value.
		string sprocName = "";

		// For stored procedures, SqlClient binds parameters by name, so the order of this array
		// does not matter to the procedure. It only sets the order of the name=value lines in
		// HandleError's message. Each SqlDbType is inferred from the .NET type of the value, here
		// three strings.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code)
		};
		
		// Only SqlException is caught. Any other exception from SqlHelper, or from building the
		// command, propagates unchanged, without the parameter listing that HandleError adds.
		try 
		{ 
			// Store Sproc Name Incase There's An Error
      sprocName = "Privetec_ReferencielsList";
			
				// The DataSet built by ExecuteDataset replaces the reference passed in as ds, so
				// the caller gets a new set and not the one it supplied.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_ReferencielsList", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, sprocName); }
			
		// HandleError always throws, so this return is reached only after a successful call and
		// hands back the set built above.
		return ds;

	}
   


    // Invoke CommunProvider.ReferencielsGet Method
	public override DataSet ReferencielsGet 
	(string mode , DataSet ds , string code , string keyWord) 
	{
		// Takes the same three inputs as ReferencielsList but runs Privetec_ReferencielsGet. Which
		// rows come back depends on how that procedure reads @Mode, @KeyWord and @Code.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code)
		};
		
		// The procedure name is passed to HandleError as a literal that matches the one executed,
		// so no sprocName variable is needed here.
		try 
		{ 
			
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_ReferencielsGet", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_ReferencielsGet"); }
			
		// Reached only on success, for the same reason as in ReferencielsList: the catch path
		// always ends in a throw.
		return ds;

	}
    


    // Invoke CommunProvider.ReferencielsInsert Method
	public override void ReferencielsInsert 
	(string mode , string keyWord , string code , string label , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Nine parameters, one per argument, in declaration order. DateTime values infer
		// SqlDbType.DateTime, whose range is narrower than .NET DateTime, so DateTime.MinValue
		// fails with a SqlTypeException when the command runs. That exception is not a
		// SqlException, so it escapes the catch below without HandleError's message.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code), 
		         new SqlParameter("@Label", label), 
		         new SqlParameter("@CreatedDate", createdDate), 
		         new SqlParameter("@CreatedBy", createdBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		// As in the reads, only SqlException is routed to HandleError. Anything else thrown here
		// reaches the caller as is.
		try 
		{ 
				
				// ExecuteNonQuery's affected-row count is discarded and the method returns void.
				// The caller therefore cannot tell whether a row was inserted; only a thrown
				// exception signals failure.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ReferencielsInsert", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ReferencielsInsert");   }

	}
    


    // Invoke CommunProvider.ReferencielsUpdate Method
	public override void ReferencielsUpdate 
	(string mode , string keyWord , string code , string label , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Seven parameters: the three key values, @Label, then the modification user and dates,
		// ending with @LastUpdate.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code), 
		         new SqlParameter("@Label", label), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// Whether any row matched the key is not reported back, because the row count from
				// ExecuteNonQuery is dropped.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ReferencielsUpdate", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ReferencielsUpdate");   }

	}
    


    // Invoke CommunProvider.ReferencielsDelete Method
	public override void ReferencielsDelete 
	(string mode , string keyWord , string code) 
	{
		
		// Only @Mode, @KeyWord and @Code reach the procedure, so which rows are removed is decided
		// entirely by Privetec_ReferencielsDelete.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code)
		};
		
		try 
		{ 
				
				// A delete that matches nothing does not raise an error here. Without a
				// SqlException, the method simply returns.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ReferencielsDelete", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ReferencielsDelete");   }

	}


    // Invoke CommunProvider.ReferencesList Method
	public override DataSet ReferencesList 
	(string mode , DataSet ds , string code , string keyWord) 
	{
		// Same pattern as ReferencielsList: the name is recorded in sprocName at the top of the
		// try so the catch can report it.
		string sprocName = "";

		// Same three string parameters as the Referenciels reads. They are bound by name, and the
		// array order only affects the error text.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code)
		};
		
		try 
		{ 
			// Store Sproc Name Incase There's An Error
      sprocName = "Privetec_ReferencesList";
			
				// On success the set from ExecuteDataset replaces the ds argument; on failure
				// HandleError throws and nothing is returned.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_ReferencesList", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, sprocName); }
			
		return ds;

	}
   


    // Invoke CommunProvider.ReferencesGet Method
	public override DataSet ReferencesGet 
	(string mode , DataSet ds , string code , string keyWord) 
	{
		// The inputs match ReferencesList; only the procedure, Privetec_ReferencesGet, differs.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code)
		};
		
		try 
		{ 
			
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_ReferencesGet", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_ReferencesGet"); }
			
		// Returned only after a successful call.
		return ds;

	}
    


    // Invoke CommunProvider.ReferencesInsert Method
	public override void ReferencesInsert 
	(string mode , string keyWord , string code , string labelFr , string labelEn , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Differs from ReferencielsInsert in carrying two labels, @LabelFr and @LabelEn, instead
		// of one @Label, for ten parameters in all.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code), 
		         new SqlParameter("@LabelFr", labelFr), 
		         new SqlParameter("@LabelEn", labelEn), 
		         new SqlParameter("@CreatedDate", createdDate), 
		         new SqlParameter("@CreatedBy", createdBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// The row count is discarded here too, so success means only that no exception was
				// thrown.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ReferencesInsert", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ReferencesInsert");   }

	}
    


    // Invoke CommunProvider.ReferencesUpdate Method
	public override void ReferencesUpdate 
	(string mode , string keyWord , string code , string labelFr , string labelEn , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Eight parameters: the key values, both labels, then the modification fields and
		// @LastUpdate.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code), 
		         new SqlParameter("@LabelFr", labelFr), 
		         new SqlParameter("@LabelEn", labelEn), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// A failing call is reported under Privetec_ReferencesUpdate along with all eight
				// name=value lines.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ReferencesUpdate", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ReferencesUpdate");   }

	}
    


    // Invoke CommunProvider.ReferencesDelete Method
	public override void ReferencesDelete 
	(string mode , string keyWord , string code) 
	{
		
		// Keyed by the same @Mode, @KeyWord and @Code triple as the other References methods.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@KeyWord", keyWord), 
		         new SqlParameter("@Code", code)
		};
		
		try 
		{ 
				
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ReferencesDelete", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ReferencesDelete");   }

	}


    // Invoke CommunProvider.TreatmentsList Method
	public override DataSet TreatmentsList 
	(string mode , DataSet ds , string Modulecode) 
	{
		// Two inputs only. The argument spelled Modulecode is sent as @ModuleCode, and the
		// procedure binds by that parameter name.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@ModuleCode", Modulecode)
		};
		
		try 
		{ 
			
				// The result replaces the ds argument and is returned only if no SqlException
				// occurs.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_TreatmentsList", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_TreatmentsList"); }
			
		return ds;

	}
    


    // Invoke CommunProvider.TreatmentsGet Method
	public override DataSet TreatmentsGet 
	(string mode , DataSet ds , string treatmentCode , string themeCode) 
	{
		// The array lists @TreatmentCode and @ThemeCode before @Mode, unlike most methods here.
		// Binding is by name, so this only changes HandleError's output, where @TreatmentCode
		// becomes the first parameter line.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@TreatmentCode", treatmentCode), 
		         new SqlParameter("@ThemeCode", themeCode), 
		         new SqlParameter("@Mode", mode)
		};
		
		try 
		{ 
			
				// Failures are reported under Privetec_TreatmentsGet with the three values in the
				// order shown above.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_TreatmentsGet", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_TreatmentsGet"); }
			
		return ds;

	}
    


    // Invoke CommunProvider.TreatmentsUpdate Method
	public override void TreatmentsUpdate 
	(string mode , string moduleCode , string treatmentCode , string themeCode , byte[] image , int defaultViewCode , int sequenceTreatment , string barreCode , string imageMnuUrl , string modifiedBy , DateTime modifiedDate , DateTime lastUpdate) 
	{
		
		// defaultViewCode and sequenceTreatment are int variables, so they bind to the
		// SqlParameter(string, object) constructor and infer SqlDbType.Int. Only a constant
		// literal 0 could convert to SqlDbType and select the other overload. The image byte array
		// infers VarBinary. In an error message it prints as System.Byte[] and not as its
		// contents.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@ModuleCode", moduleCode), 
		         new SqlParameter("@TreatmentCode", treatmentCode), 
		         new SqlParameter("@ThemeCode", themeCode), 
		         new SqlParameter("@Image", image), 
		         new SqlParameter("@DefaultViewCode", defaultViewCode), 
		         new SqlParameter("@SequenceTreatment", sequenceTreatment), 
		         new SqlParameter("@BarreCode", barreCode), 
		         new SqlParameter("@ImageMnuUrl", imageMnuUrl), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// Twelve parameters go to Privetec_TreatmentsUpdate, and the row count is not
				// returned.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_TreatmentsUpdate", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_TreatmentsUpdate");   }

	}


    // Invoke CommunProvider.CountersAllocNum Method
	public override DataSet CountersAllocNum 
	(DataSet ds , string KeyWord) 
	{
		// A single parameter, @KeyWord, with no @Mode. The argument is named KeyWord here but maps
		// to the same @KeyWord name used by the Referenciels and References methods.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@KeyWord", KeyWord)
		};
		
		try 
		{ 
			
				// Whatever the procedure selects comes back as a DataSet; this class does not read
				// a value out of it.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_CountersAllocNum", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_CountersAllocNum"); }
			
		// Reached only when ExecuteDataset succeeds.
		return ds;

	}


    // Invoke CommunProvider.MailErrorsDelete Method
	public override void MailErrorsDelete 
	(string suffixTable , string errorCode) 
	{
		
		// The mail error methods key rows by @SuffixTable plus @ErrorCode. The delete, insert and
		// update pass no @Mode, while the get and list each pass one.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@SuffixTable", suffixTable), 
		         new SqlParameter("@ErrorCode", errorCode)
		};
		
		try 
		{ 
				
				// The row count is dropped, so deleting a missing error code returns normally
				// unless the procedure raises an error.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_MailErrorsDelete", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_MailErrorsDelete");   }

	}
    


    // Invoke CommunProvider.MailErrorsGet Method
	public override DataSet MailErrorsGet 
	(DataSet ds , string mode , string suffixTable , string errorCode) 
	{
		// The DataSet argument comes first in this signature, before mode, unlike the Referenciels
		// reads. The parameter array still starts with @Mode, and binding is by name either way.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@SuffixTable", suffixTable), 
		         new SqlParameter("@ErrorCode", errorCode)
		};
		
		try 
		{ 
			
				// The returned set replaces ds; the value passed in is not used in building the
				// result.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_MailErrorsGet", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_MailErrorsGet"); }
			
		return ds;

	}
    


    // Invoke CommunProvider.MailErrorsList Method
	public override DataSet MailErrorsList 
	(DataSet ds , string mode , string suffixTable , string errorCode) 
	{
		// Same three inputs as MailErrorsGet; only the procedure run, Privetec_MailErrorsList,
		// differs.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@SuffixTable", suffixTable), 
		         new SqlParameter("@ErrorCode", errorCode)
		};
		
		try 
		{ 
			
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_MailErrorsList", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_MailErrorsList"); }
			
		return ds;

	}
    


    // Invoke CommunProvider.MailErrorsInsert Method
	public override void MailErrorsInsert 
	(string suffixTable , string errorCode , string description , string createdBy , DateTime createdDate , string modifiedBy , DateTime modifiedDate , DateTime lastUpdate) 
	{
		
		// In this signature createdBy comes before createdDate, the reverse of ReferencielsInsert.
		// The parameter names in the array, not argument positions, tie each value to the
		// procedure's parameter.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@SuffixTable", suffixTable), 
		         new SqlParameter("@ErrorCode", errorCode), 
		         new SqlParameter("@Description", description), 
		         new SqlParameter("@CreatedBy", createdBy), 
		         new SqlParameter("@CreatedDate", createdDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// Eight parameters, no @Mode, and no row count returned.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_MailErrorsInsert", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_MailErrorsInsert");   }

	}
    


    // Invoke CommunProvider.MailErrorsUpdate Method
	public override void MailErrorsUpdate 
	(string suffixTable , string errorCode , string description , string createdBy , DateTime createdDate , string modifiedBy , DateTime modifiedDate , DateTime lastUpdate) 
	{
		
		// Six parameters: the two key values, @Description, then the modification user, date and
		// @LastUpdate.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@SuffixTable", suffixTable), 
		         new SqlParameter("@ErrorCode", errorCode), 
		         new SqlParameter("@Description", description), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_MailErrorsUpdate", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_MailErrorsUpdate");   }

	}


    // Invoke CommunProvider.AddressesDelete Method
	public override void AddressesDelete 
	(string mode , string fieldCode , string fieldName , string adrCode) 
	{
		
		// An address row is selected by @FieldCode, @FieldName and @AdrCode together with @Mode.
		// The same four values drive AddressesGet, AddressesList and AddressesCount.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@FieldCode", fieldCode), 
		         new SqlParameter("@FieldName", fieldName), 
		         new SqlParameter("@AdrCode", adrCode)
		};
		
		try 
		{ 
				
				// The row count is not returned, so a delete that matches nothing looks the same
				// as one that removes rows.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_AddressesDelete", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_AddressesDelete");   }

	}
    


    // Invoke CommunProvider.AddressesGet Method
	public override DataSet AddressesGet 
	(string mode , DataSet ds , string fieldCode , string fieldName , string adrCode) 
	{
		// Same four parameters as AddressesDelete, here passed to a read.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@FieldCode", fieldCode), 
		         new SqlParameter("@FieldName", fieldName), 
		         new SqlParameter("@AdrCode", adrCode)
		};
		
		try 
		{ 
			
				// The result set replaces the ds argument.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_AddressesGet", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_AddressesGet"); }
			
		return ds;

	}
    


    // Invoke CommunProvider.AddressesList Method
	public override DataSet AddressesList 
	(string mode , DataSet ds , string fieldCode , string fieldName , string adrCode) 
	{
		// As in the other List methods, sprocName is set at the start of the try so HandleError
		// reports the procedure actually called.
		string sprocName = "";

		// Four string parameters; their order affects only the error text.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@FieldCode", fieldCode), 
		         new SqlParameter("@FieldName", fieldName), 
		         new SqlParameter("@AdrCode", adrCode)
		};
		
		try 
		{ 
			// Store Sproc Name Incase There's An Error
      sprocName = "Privetec_AddressesList";
			
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_AddressesList", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, sprocName); }
			
		// Returned only when ExecuteDataset succeeds.
		return ds;

	}
   


    // Invoke CommunProvider.AddressesInsert Method
	public override void AddressesInsert 
	(string mode , string fieldCode , string fieldName , string adrCode , string corporateName , string address , string country , string governorship , string city , string geographicalSectorCode , string postalCode , string phone , string fax , string email , string webSite , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Twenty parameters, one per argument in the same order. A null string argument gives a
		// parameter whose Value is null, which HandleError prints with nothing after the equals
		// sign, for example a line reading @Fax= with no value.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@FieldCode", fieldCode), 
		         new SqlParameter("@FieldName", fieldName), 
		         new SqlParameter("@AdrCode", adrCode), 
		         new SqlParameter("@CorporateName", corporateName), 
		         new SqlParameter("@Address", address), 
		         new SqlParameter("@Country", country), 
		         new SqlParameter("@Governorship", governorship), 
		         new SqlParameter("@City", city), 
		         new SqlParameter("@GeographicalSectorCode", geographicalSectorCode), 
		         new SqlParameter("@PostalCode", postalCode), 
		         new SqlParameter("@Phone", phone), 
		         new SqlParameter("@Fax", fax), 
		         new SqlParameter("@Email", email), 
		         new SqlParameter("@WebSite", webSite), 
		         new SqlParameter("@CreatedDate", createdDate), 
		         new SqlParameter("@CreatedBy", createdBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// A SqlException is reported with all twenty name=value lines, in the order of the
				// array above.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_AddressesInsert", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_AddressesInsert");   }

	}
    


    // Invoke CommunProvider.AddressesUpdate Method
	public override void AddressesUpdate 
	(string mode , string fieldCode , string fieldName , string adrCode , string corporateName , string address , string country , string governorship , string city , string geographicalSectorCode , string postalCode , string phone , string fax , string email , string webSite , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Eighteen parameters: the same fields as AddressesInsert without @CreatedDate and
		// @CreatedBy.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@FieldCode", fieldCode), 
		         new SqlParameter("@FieldName", fieldName), 
		         new SqlParameter("@AdrCode", adrCode), 
		         new SqlParameter("@CorporateName", corporateName), 
		         new SqlParameter("@Address", address), 
		         new SqlParameter("@Country", country), 
		         new SqlParameter("@Governorship", governorship), 
		         new SqlParameter("@City", city), 
		         new SqlParameter("@GeographicalSectorCode", geographicalSectorCode), 
		         new SqlParameter("@PostalCode", postalCode), 
		         new SqlParameter("@Phone", phone), 
		         new SqlParameter("@Fax", fax), 
		         new SqlParameter("@Email", email), 
		         new SqlParameter("@WebSite", webSite), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// The row count is discarded; the method returns void on success.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_AddressesUpdate", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_AddressesUpdate");   }

	}


    // Invoke CommunProvider.AddressesCount Method
	public override DataSet AddressesCount 
	(string mode , DataSet ds , string fieldCode , string fieldName , string adrCode) 
	{
		// The same four address parameters as Get and List. The count arrives inside a DataSet and
		// is not extracted here.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@FieldCode", fieldCode), 
		         new SqlParameter("@FieldName", fieldName), 
		         new SqlParameter("@AdrCode", adrCode)
		};
		
		try 
		{ 
			
				// The procedure called is Privetec_AdressesCount, spelled with one d, and the same
				// spelling is used in the error message.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_AdressesCount", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_AdressesCount"); }
			
		// Only a successful call reaches this return.
		return ds;

	}


    // Invoke CommunProvider.InterveningDelete Method
	public override void InterveningDelete 
	(string mode , string interveningKey) 
	{
		
		// An intervening row is selected by @InterveningKey together with @Mode.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@InterveningKey", interveningKey)
		};
		
		try 
		{ 
				
				// The row count is not reported back to the caller.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_InterveningDelete", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_InterveningDelete");   }

	}


    // Invoke CommunProvider.InterveningGet Method
	public override DataSet InterveningGet 
	(string mode , DataSet ds , string interveningKey) 
	{
		// The same two parameters as InterveningDelete, passed to a read.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@InterveningKey", interveningKey)
		};
		
		try 
		{ 
			
				// The result set replaces the ds argument.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_InterveningGet", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_InterveningGet"); }
			
		return ds;

	}
    


    // Invoke CommunProvider.InterveningList Method
	public override DataSet InterveningList 
	(string mode , DataSet ds , string functionCode , string specialityCode , string interveningTypeCode) 
	{
		// sprocName is assigned inside the try before the call, so any SqlException caught here
		// carries the procedure name.
		string sprocName = "";

		// This list filters on function, speciality and intervening type codes, not on the key
		// used by Get and Delete.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@FunctionCode", functionCode), 
		         new SqlParameter("@SpecialityCode", specialityCode), 
		         new SqlParameter("@InterveningTypeCode", interveningTypeCode)
		};
		
		try 
		{ 
			// Store Sproc Name Incase There's An Error
      sprocName = "Privetec_InterveningList";
			
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_InterveningList", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, sprocName); }
			
		// Returned only after a successful call.
		return ds;

	}
   


    // Invoke CommunProvider.InterveningInsert Method
	public override void InterveningInsert 
	(string mode , string interveningKey , string name , string firstName , string functionCode , string specialityCode , string interveningTypeCode , string confidentialInformation , string comment , byte[] image , string phone , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Sixteen parameters, including @ConfidentialInformation and the @Image byte array. An
		// image value shows up in an error message only as System.Byte[].
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@InterveningKey", interveningKey), 
		         new SqlParameter("@Name", name), 
		         new SqlParameter("@FirstName", firstName), 
		         new SqlParameter("@FunctionCode", functionCode), 
		         new SqlParameter("@SpecialityCode", specialityCode), 
		         new SqlParameter("@InterveningTypeCode", interveningTypeCode), 
		         new SqlParameter("@ConfidentialInformation", confidentialInformation), 
		         new SqlParameter("@Comment", comment), 
		         new SqlParameter("@Image", image), 
		         new SqlParameter("@Phone", phone), 
		         new SqlParameter("@CreatedDate", createdDate), 
		         new SqlParameter("@CreatedBy", createdBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// Unlike the other writes, this insert runs through ExecuteReader. The reader is
				// disposed as soon as the empty using block ends, so any rows the procedure
				// returns are never read.
				using (SqlHelper.ExecuteReader(_cnn, CommandType.StoredProcedure, "Privetec_InterveningInsert", paramArray)) { }
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_InterveningInsert");   }

	}
    


    // Invoke CommunProvider.InterveningUpdate Method
	public override void InterveningUpdate 
	(string mode , string interveningKey , string name , string firstName , string functionCode , string specialityCode , string interveningTypeCode , string confidentialInformation , string comment , byte[] image , string phone , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Fourteen parameters: the insert's fields without @CreatedDate and @CreatedBy.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@InterveningKey", interveningKey), 
		         new SqlParameter("@Name", name), 
		         new SqlParameter("@FirstName", firstName), 
		         new SqlParameter("@FunctionCode", functionCode), 
		         new SqlParameter("@SpecialityCode", specialityCode), 
		         new SqlParameter("@InterveningTypeCode", interveningTypeCode), 
		         new SqlParameter("@ConfidentialInformation", confidentialInformation), 
		         new SqlParameter("@Comment", comment), 
		         new SqlParameter("@Image", image), 
		         new SqlParameter("@Phone", phone), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// This update uses ExecuteNonQuery, unlike InterveningInsert, and discards the row
				// count.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_InterveningUpdate", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_InterveningUpdate");   }

	}


    // Invoke CommunProvider.InterveningCount Method
	public override DataSet InterveningCount 
	(string mode , DataSet ds , string interveningKey) 
	{
		// The same @Mode and @InterveningKey pair as InterveningGet. The count is returned inside
		// a DataSet.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@InterveningKey", interveningKey)
		};
		
		try 
		{ 
			
				// Whatever the procedure selects becomes the returned set.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_InterveningCount", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_InterveningCount"); }
			
		return ds;

	}


    // Invoke CommunProvider.DependencyList Method
	public override DataSet DependencyList 
	(DataSet ds , string mode , string oldValue , string value) 
	{
		// List and update both call the same procedure, Privetec_Dependency. The mode value is
		// what tells the procedure whether to return rows or change them.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@OldValue", oldValue), 
		         new SqlParameter("@Value", value)
		};
		
		// Errors from this read are reported under Privetec_Dependency, the same name
		// DependencyUpdate reports. Only the parameter lines of the message can differ between the
		// two.
		try 
		{ 
			
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_Dependency", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_Dependency"); }
			
		// Reached only when ExecuteDataset succeeds.
		return ds;

	}
    


    // Invoke CommunProvider.DependencyUpdate Method
	public override void DependencyUpdate 
	(string mode , string oldValue , string value) 
	{
		
		// The same three parameter names as DependencyList. Here ExecuteNonQuery runs the
		// procedure and keeps no result rows.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@OldValue", oldValue), 
		         new SqlParameter("@Value", value)
		};
		
		try 
		{ 
				
				// No row count is returned; failure shows only as the exception thrown by
				// HandleError.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_Dependency", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_Dependency");   }

	}


    // Invoke CommunProvider.ParametersList Method
	public override DataSet ParametersList 
	(string mode , DataSet ds) 
	{
		// @Mode is the only input, so the whole selection is decided by Privetec_ParametersList.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode)
		};
		
		try 
		{ 
			
				// The result set replaces the ds argument.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_ParametersList", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_ParametersList"); }
			
		return ds;

	}


    // Invoke CommunProvider.ParametersGet Method
	public override DataSet ParametersGet 
	(string mode , DataSet ds , string code) 
	{
		// @Code is placed before @Mode. Binding is by name, so this changes only the line order of
		// an error message.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Code", code), 
		         new SqlParameter("@Mode", mode)
		};
		
		try 
		{ 
			
				// Only the returned set is handed back; the incoming ds is not merged with it.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_ParametersGet", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_ParametersGet"); }
			
		return ds;

	}
    


    // Invoke CommunProvider.ParametersInsert Method
	public override void ParametersInsert 
	(string mode , string code , string value , string comment , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Nine parameters: @Mode, @Code, @Value and @Comment, followed by the creation and
		// modification fields and @LastUpdate.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@Code", code), 
		         new SqlParameter("@Value", value), 
		         new SqlParameter("@Comment", comment), 
		         new SqlParameter("@CreatedDate", createdDate), 
		         new SqlParameter("@CreatedBy", createdBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// The row count is dropped, so the caller sees success unless an exception is
				// thrown.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ParametersInsert", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ParametersInsert");   }

	}
    


    // Invoke CommunProvider.ParametersUpdate Method
	public override void ParametersUpdate 
	(string mode , string code , string value , string comment , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Seven parameters: the insert's fields without @CreatedDate and @CreatedBy.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@Code", code), 
		         new SqlParameter("@Value", value), 
		         new SqlParameter("@Comment", comment), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// Failures are reported under Privetec_ParametersUpdate with all seven values.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ParametersUpdate", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ParametersUpdate");   }

	}
    


    // Invoke CommunProvider.ParametersDelete Method
	public override void ParametersDelete 
	(string mode , string code) 
	{
		
		// A parameter row is selected by @Code together with @Mode.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@Code", code)
		};
		
		try 
		{ 
				
				// The row count is not returned.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_ParametersDelete", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_ParametersDelete");   }

	}
   


    // Invoke CommunProvider.TracesInsert Method
	public override void TracesInsert 
	(string traceCode , string traceNatureCode , string traceTypeCode , string traceValue , string projectCode , string patientCode , string formCode , string actionCode , DateTime createdDate , string createdBy , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Like MailErrorsInsert, this insert sends no @Mode. Its thirteen parameters begin with
		// @TraceCode.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@TraceCode", traceCode), 
		         new SqlParameter("@TraceNatureCode", traceNatureCode), 
		         new SqlParameter("@TraceTypeCode", traceTypeCode), 
		         new SqlParameter("@TraceValue", traceValue), 
		         new SqlParameter("@ProjectCode", projectCode), 
		         new SqlParameter("@PatientCode", patientCode), 
		         new SqlParameter("@FormCode", formCode), 
		         new SqlParameter("@ActionCode", actionCode), 
		         new SqlParameter("@CreatedDate", createdDate), 
		         new SqlParameter("@CreatedBy", createdBy), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// A SqlException is reported with all thirteen values, in the order of the array
				// above.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_TracesInsert", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_TracesInsert");   }

	}
    


    // Invoke CommunProvider.TracesUpdate Method
	public override void TracesUpdate 
	(string mode , string traceCode , string traceNatureCode , string traceTypeCode , string traceValue , string projectCode , string patientCode , string formCode , string actionCode , DateTime modifiedDate , string modifiedBy , DateTime lastUpdate) 
	{
		
		// Twelve parameters: @Mode, the eight trace fields, and the modification user, date and
		// @LastUpdate.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@TraceCode", traceCode), 
		         new SqlParameter("@TraceNatureCode", traceNatureCode), 
		         new SqlParameter("@TraceTypeCode", traceTypeCode), 
		         new SqlParameter("@TraceValue", traceValue), 
		         new SqlParameter("@ProjectCode", projectCode), 
		         new SqlParameter("@PatientCode", patientCode), 
		         new SqlParameter("@FormCode", formCode), 
		         new SqlParameter("@ActionCode", actionCode), 
		         new SqlParameter("@ModifiedDate", modifiedDate), 
		         new SqlParameter("@ModifiedBy", modifiedBy), 
		         new SqlParameter("@LastUpdate", lastUpdate)
		};
		
		try 
		{ 
				
				// The row count is discarded here as well.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_TracesUpdate", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_TracesUpdate");   }

	}
    


    // Invoke CommunProvider.TracesDelete Method
	public override void TracesDelete 
	(string mode , string traceCode) 
	{
		
		// Traces are keyed by @TraceCode together with @Mode; TracesGet and TracesArchive use the
		// same pair.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@TraceCode", traceCode)
		};
		
		try 
		{ 
				
				// A delete that matches nothing returns normally unless the procedure raises an
				// error.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_TracesDelete", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_TracesDelete");   }

	}


    // Invoke CommunProvider.TracesGet Method
	public override DataSet TracesGet 
	(DataSet ds , string mode , string traceCode) 
	{
		// The DataSet argument comes first in the signature; the array still begins with @Mode.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@TraceCode", traceCode)
		};
		
		try 
		{ 
			
				// The result set replaces the ds argument.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_TracesGet", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_TracesGet"); }
			
		return ds;

	}
    


    // Invoke CommunProvider.TracesList Method
	public override DataSet TracesList 
	(DataSet ds , string mode , string traceCode , string traceNatureCode , string traceTypeCode , string traceValue , string projectCode , string patientCode , string formCode , string actionCode) 
	{
		// Nine filter values: @Mode and the eight trace fields, without the audit columns that the
		// insert and update carry.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@TraceCode", traceCode), 
		         new SqlParameter("@TraceNatureCode", traceNatureCode), 
		         new SqlParameter("@TraceTypeCode", traceTypeCode), 
		         new SqlParameter("@TraceValue", traceValue), 
		         new SqlParameter("@ProjectCode", projectCode), 
		         new SqlParameter("@PatientCode", patientCode), 
		         new SqlParameter("@FormCode", formCode), 
		         new SqlParameter("@ActionCode", actionCode)
		};
		
		try 
		{ 
			
				// Whatever the procedure selects for these filters is returned as one DataSet.
				ds = SqlHelper.ExecuteDataset(_cnn, CommandType.StoredProcedure, "Privetec_TracesList", paramArray);
			
		}
        catch (SqlException x) 
		{ HandleError(paramArray, x, "Privetec_TracesList"); }
			
		// Reached only after a successful call.
		return ds;

	}


    // Invoke CommunProvider.TracesArchive Method
	public override void TracesArchive 
	(string mode , string traceCode) 
	{
		
		// The same @Mode and @TraceCode pair as TracesDelete and TracesGet.
		SqlParameter[] paramArray =
		{
		         new SqlParameter("@Mode", mode), 
		         new SqlParameter("@TraceCode", traceCode)
		};
		
		try 
		{ 
				
				// The procedure is named Privetec_TracesArch, not Privetec_TracesArchive, and it
				// is reported under that name when an error occurs.
				SqlHelper.ExecuteNonQuery(_cnn, CommandType.StoredProcedure, "Privetec_TracesArch", paramArray);
			
		}
        catch (SqlException x) 
		{  HandleError(paramArray, x, "Privetec_TracesArch");   }

	}

  

  





//----------------------------------------------------------------
#region Private Function HandleError 
    private void HandleError 
		(SqlParameter[] paramArray, SqlException x, string sprocName) 
	{
		// The message starts with the procedure name and the server text, then one "name=value"
		// line per parameter in array order, for example "Error Executing Privetec_ParametersGet:
		// ... \r\n@Code=X\r\n@Mode=L\r\n".
		string errorString = "Error Executing " + sprocName + ": " 
		+ x.Message + " \r\n";
		// Each parameter adds one line, built by concatenating p.Value through its ToString. A
		// null Value therefore adds nothing after the equals sign, a DateTime appears in the
		// current culture's format, and a byte array appears as its type name.
		foreach (SqlParameter p in paramArray) 
		{
			// A new string is built for each parameter. With at most twenty parameters in any
			// array here, the message stays short.
			errorString = errorString + p.ParameterName + "=" + p.Value + "\r\n";
		}
		// The SqlException is kept as InnerException, so its Number and Errors remain reachable. A
		// caller that catches SqlException will not catch this, because the type thrown is
		// System.Exception.
		throw new System.Exception(errorString,x);
	}
#endregion //----------------------------------------------------------
  
} // End Of SqlCommunProvider CLass



}
