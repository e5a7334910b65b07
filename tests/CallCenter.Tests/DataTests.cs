using System.Data;
using System.Data.SqlClient;
using Privetec.ApplicationBlocks.Data;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>The data helper under every provider call.</summary>
    public class DataTests
    {
        [Fact]
        public void SqlHelperBindsParametersByNameWhateverTheirSpelling()
        {
            // Callers pass names with blanks and other casing, in any order, and some the
            // procedure does not declare.
            var ds = SqlHelper.ExecuteDataset(Site.Db, CommandType.StoredProcedure, "BELVONIA_UsersGet",
                new SqlParameter("@userName ", "admin"), new SqlParameter("@Unknown", 1), new SqlParameter("@MODE", "UserName"));
            Assert.Equal("admin", ds.Tables[0].Rows[0]["UserName"]);
        }
    }
}
