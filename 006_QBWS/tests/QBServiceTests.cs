/*
 * Tests the QB service end to end through a shared ServiceFixture, reading answers either from the
 * response rows or straight from the database with ws.Sql. Rows reads a named table from a Post
 * response into rows indexed by column name with string values. PostInt yields an integer result,
 * and PostRaw gives the bare HTTP response so status codes can be checked. The helpers insert
 * servers, queries and parameters under names from ServiceFixture.Unique, so each test works on
 * its own rows.
 */
using System;
using System.Linq;
using System.Net;
using Xunit;

namespace QBWS.Tests
{
    // Each web method called over HTTP POST on the running host, against OneKey.
    public class QBServiceTests : IClassFixture<ServiceFixture>
    {
        /// <summary>
        /// IClassFixture shares one fixture across all tests in this class, so inserted rows
        /// persist between tests; unique names keep them apart.
        /// </summary>
        readonly ServiceFixture ws;
        public QBServiceTests(ServiceFixture fixture) { ws = fixture; }

        /// <summary>
        /// Inserts a DataServer row in the given domain with OneKey as its connection string and
        /// ServerBackEnd 9, returning the new id from LAST_INSERT_ID().
        /// </summary>
        int NewServer(string name, int domainId)
        {
            return Convert.ToInt32(ws.Sql("INSERT INTO DataServer (ServerName, DomainID, ServerBackEnd, ServerConnStr) VALUES (@p0, @p1, 9, @p2); SELECT LAST_INSERT_ID()",
                name, domainId, ServiceFixture.OneKey));
        }

        /// <summary>
        /// Inserts a query in domain 1 using OneKey; a serverId of 0 stores NULL in ServerId
        /// instead of an id. Returns the new qi_id.
        /// </summary>
        int NewQuery(string name, string sql, int serverId = 0)
        {
            return Convert.ToInt32(ws.Sql("INSERT INTO query_info_master (qi_name, qi_query, qi_connection, ServerId, DomainId) VALUES (@p0, @p1, @p2, @p3, 1); SELECT LAST_INSERT_ID()",
                name, sql, ServiceFixture.OneKey, serverId == 0 ? (object)DBNull.Value : serverId));
        }

        /// <summary>
        /// Inserts a parameter in domain 1 with ParamType 0 and returns its new id.
        /// </summary>
        int NewParam(string name)
        {
            return Convert.ToInt32(ws.Sql("INSERT INTO para_master (ParamName, ParamType, DomainID) VALUES (@p0, 0, 1); SELECT LAST_INSERT_ID()", name));
        }

        string ParamValue(int queryId, int parameterId)
        {
            // The value is read as a single scalar and cast to string.
            return (string)ws.Sql("SELECT ParamValue FROM para_query_master WHERE QueryID = @p0 AND ParameterID = @p1", queryId, parameterId);
        }

        [Fact]
        public void GetQueryResult_ReturnsOnePageAsQueryRes()
        {
            // StartRow 1 with MaxRows 1 is expected to return a single row, in a table named
            // QueryRes.
            var rows = ServiceFixture.Rows(ws.Post("GetQueryResult", "ConnectionStr", ServiceFixture.OneKey,
                "StrSQL", "SELECT UserID, UserName FROM UserMaster ORDER BY UserID", "StartRow", "1", "MaxRows", "1"), "QueryRes");
            Assert.Equal("User", rows.Single()["UserName"]);
        }

        [Fact]
        public void GetQueryResult_BadSqlIsAFault()
        {
            // Invalid SQL is expected to give HTTP 500 with OleDbException named in the body.
            var r = ws.PostRaw("GetQueryResult", "ConnectionStr", ServiceFixture.OneKey, "StrSQL", "SELECT FROM", "StartRow", "0", "MaxRows", "1");
            Assert.Equal(HttpStatusCode.InternalServerError, r.StatusCode);
            Assert.Contains("OleDbException", r.Content.ReadAsStringAsync().Result);
        }

        [Fact]
        public void GetQueryResult_UnavailableProviderIsAFault()
        {
            // A connection string naming the Jet provider is also expected to give HTTP 500.
            var r = ws.PostRaw("GetQueryResult", "ConnectionStr", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=x.mdb", "StrSQL", "SELECT 1", "StartRow", "0", "MaxRows", "1");
            Assert.Equal(HttpStatusCode.InternalServerError, r.StatusCode);
        }

        [Fact]
        public void GetDomains_ListsTheSeedDomain()
        {
            var rows = ServiceFixture.Rows(ws.Post("GetDomains"), "Table");
            // Values come back as text, so DomainID is compared with "1".
            Assert.Contains(rows, r => r["DomainID"] == "1" && r["DomainName"] == "Default");
        }

        [Fact]
        public void GetDomainServers_ListsOnlyThatDomainsServers()
        {
            string name = ServiceFixture.Unique("srv");
            NewServer(name, 1);
            Assert.Contains(ServiceFixture.Rows(ws.Post("GetDomainServers", "DomainId", "1"), "Table"), r => r["ServerName"] == name);
            // Domain 999 is expected to hold none of this test's servers.
            Assert.DoesNotContain(ServiceFixture.Rows(ws.Post("GetDomainServers", "DomainId", "999"), "Table"), r => r["ServerName"] == name);
        }

        [Fact]
        public void TestConnection_ListsTheTables()
        {
            var rows = ServiceFixture.Rows(ws.Post("TestConnection", "ConnectionStr", ServiceFixture.OneKey), "Tables");
            // The table name is compared ignoring case, but TABLE_TYPE must be exactly "TABLE".
            Assert.Contains(rows, r => r["TABLE_NAME"].Equals("UserMaster", StringComparison.OrdinalIgnoreCase) && r["TABLE_TYPE"] == "TABLE");
        }

        [Fact]
        public void GetTablesinDB_ListsTheTables()
        {
            var rows = ServiceFixture.Rows(ws.Post("GetTablesinDB", "ConnectionStr", ServiceFixture.OneKey), "Tables");
            Assert.Contains(rows, r => r["TABLE_NAME"].Equals("query_info_master", StringComparison.OrdinalIgnoreCase));
        }

        [Fact]
        public void GetColumnsInTable_ListsOneTablesColumns()
        {
            var rows = ServiceFixture.Rows(ws.Post("GetColumnsInTable", "ConnectionStr", ServiceFixture.OneKey, "TableName", "para_query_master"), "Columns");
            // The columns are expected in table order.
            Assert.Equal(new[] { "QueryID", "ParameterID", "ParamValue" }, rows.Select(r => r["COLUMN_NAME"]));
        }

        [Fact]
        public void GetQueryInfoList_ListsTheServersQueries()
        {
            int server = NewServer(ServiceFixture.Unique("srv"), 1);
            string name = ServiceFixture.Unique("q");
            NewQuery(name, "SELECT 1", server);
            // The server is new, so the query just added is its only one.
            var rows = ServiceFixture.Rows(ws.Post("GetQueryInfoList", "ServerID", server.ToString()), "Table");
            Assert.Equal(name, rows.Single()["qi_name"]);
        }

        [Fact]
        public void LoadQueryInfo_ById_JoinsTheServerConnection()
        {
            int server = NewServer(ServiceFixture.Unique("srv"), 1);
            int id = NewQuery(ServiceFixture.Unique("q"), "SELECT 1", server);
            // A nonzero id selects the query by id, leaving the name empty, and the row is
            // expected to carry the server's ServerConnStr.
            var row = ServiceFixture.Rows(ws.Post("LoadQueryInfo", "QueryInfoID", id.ToString(), "QueryInfoName", ""), "Table").Single();
            Assert.Equal(ServiceFixture.OneKey, row["ServerConnStr"]);
        }

        [Fact]
        public void LoadQueryInfo_ByName_WhenIdIsZero()
        {
            string name = ServiceFixture.Unique("q");
            int id = NewQuery(name, "SELECT 1");
            // With id 0 the lookup goes by name, and the row's qi_id must be the inserted id.
            var row = ServiceFixture.Rows(ws.Post("LoadQueryInfo", "QueryInfoID", "0", "QueryInfoName", name), "Table").Single();
            Assert.Equal(id.ToString(), row["qi_id"]);
        }

        [Fact]
        public void GetQueryID_FindsByName_OrMinusOne()
        {
            string name = ServiceFixture.Unique("q");
            int id = NewQuery(name, "SELECT 1");
            Assert.Equal(id, ws.PostInt("GetQueryID", "QueryInfoName", name));
            // An unknown name is expected to give -1.
            Assert.Equal(-1, ws.PostInt("GetQueryID", "QueryInfoName", ServiceFixture.Unique("none")));
        }

        /// <summary>
        /// Builds the alternating name and value arguments for SaveQueryInfo; each call also
        /// inserts a new server in domain 1 for ServerID.
        /// </summary>
        string[] SaveArgs(int id, string name, string info)
        {
            return new[] { "QueryInfoID", id.ToString(), "QueryInfoName", name, "QueryConn", ServiceFixture.OneKey, "QuerySQL", "SELECT 1",
                "QueryInfo", info, "Comments", "c", "ServerID", NewServer(ServiceFixture.Unique("srv"), 1).ToString(), "DomainId", "1" };
        }

        [Fact]
        public void SaveQueryInfo_InsertsNew_ThenUpdatesByName()
        {
            string name = ServiceFixture.Unique("q");
            int id = ws.PostInt("SaveQueryInfo", SaveArgs(0, name, "first"));
            // A second save with id 0 and the same name is expected to update that row and return
            // the same id, leaving qi_info as "second".
            Assert.Equal(id, ws.PostInt("SaveQueryInfo", SaveArgs(0, name, "second")));
            Assert.Equal("second", ws.Sql("SELECT qi_info FROM query_info_master WHERE qi_id = @p0", id));
        }

        [Fact]
        public void SaveQueryInfo_PositiveIdInsertsARecord()
        {
            string name = ServiceFixture.Unique("q");
            // The returned id must hold a row with this name.
            int id = ws.PostInt("SaveQueryInfo", SaveArgs(5, name, "i"));
            Assert.Equal(name, ws.Sql("SELECT qi_name FROM query_info_master WHERE qi_id = @p0", id));
        }

        [Fact]
        public void UpdateQueryData_AddsMissingColumnsOnce()
        {
            int id = NewQuery(ServiceFixture.Unique("q"), "SELECT DomainID, DomainName, count(*) AS n FROM DomainMaster GROUP BY DomainID, DomainName");
            // The query yields three result columns, so 3 is expected.
            Assert.Equal(3, ws.PostInt("UpdateQueryData", "QueryInfoID", id.ToString()));
            // A repeat call also reports 3; the HAVING COUNT(*) = 1 below finds no value if a
            // column row was added twice.
            Assert.Equal(3, ws.PostInt("UpdateQueryData", "QueryInfoID", id.ToString()));
            // DomainName maps back to domainmaster.DomainName as String, while the computed n has
            // empty base table and column and type Int32; LOWER makes the table name compare
            // regardless of case.
            Assert.Equal("domainmaster|DomainName|String,||Int32",
                string.Join(",", new[] { "DomainName", "n" }.Select(c => (string)ws.Sql(
                    "SELECT CONCAT(LOWER(qc_base_table), '|', qc_base_column, '|', qc_type) FROM query_columns WHERE qc_query_id = @p0 AND qc_name = @p1 HAVING COUNT(*) = 1", id, c))));
        }

        [Fact]
        public void UpdateQueryData_UnknownQueryIsZero()
        {
            // An id with no query is expected to give 0.
            Assert.Equal(0, ws.PostInt("UpdateQueryData", "QueryInfoID", "-7"));
        }

        [Fact]
        public void GetParams_ListsTheDomainsParameters()
        {
            string name = ServiceFixture.Unique("p");
            NewParam(name);
            Assert.Contains(ServiceFixture.Rows(ws.Post("GetParams", "DomainId", "1"), "Table"), r => r["ParamName"] == name);
        }

        [Fact]
        public void SaveParamInfo_InsertsWithZeroId_ThenUpdates()
        {
            // ParameterID 0 inserts and returns the new id; passing that id back updates the same
            // row, renaming it.
            int id = ws.PostInt("SaveParamInfo", "ParameterID", "0", "ParamName", ServiceFixture.Unique("p"), "ParamDesc", "d", "ParamType", "1", "DomainID", "1");
            Assert.Equal(id, ws.PostInt("SaveParamInfo", "ParameterID", id.ToString(), "ParamName", "renamed", "ParamDesc", "d", "ParamType", "1", "DomainID", "1"));
            Assert.Equal("renamed", ws.Sql("SELECT ParamName FROM para_master WHERE ParameterID = @p0", id));
        }

        [Fact]
        public void ClearParamValsByQID_DeletesTheQuerysValues_NegativeIsMinusOne()
        {
            int q = NewQuery(ServiceFixture.Unique("q"), "SELECT 1");
            // Stores one value so the query has exactly one row to clear.
            ws.PostInt("UpdateParamVal", "QueryID", q.ToString(), "ParameterID", NewParam(ServiceFixture.Unique("p")).ToString(), "ParamValue", "v");
            // The count of cleared values, 1, is returned, and a negative query id gives -1.
            Assert.Equal(1, ws.PostInt("ClearParamValsByQID", "QueryID", q.ToString()));
            Assert.Equal(-1, ws.PostInt("ClearParamValsByQID", "QueryID", "-5"));
        }

        [Fact]
        public void ClearParamVals_ByName_UnknownNameIsMinusOne()
        {
            string name = ServiceFixture.Unique("q");
            int q = NewQuery(name, "SELECT 1");
            ws.PostInt("UpdateParamVal", "QueryID", q.ToString(), "ParameterID", NewParam(ServiceFixture.Unique("p")).ToString(), "ParamValue", "v");
            // Clearing by query name returns 1, and an unknown name gives -1.
            Assert.Equal(1, ws.PostInt("ClearParamVals", "QueryName", name));
            Assert.Equal(-1, ws.PostInt("ClearParamVals", "QueryName", ServiceFixture.Unique("none")));
        }

        [Fact]
        public void UpdateParamVal_InsertsThenUpdates()
        {
            int q = NewQuery(ServiceFixture.Unique("q"), "SELECT 1");
            int p = NewParam(ServiceFixture.Unique("p"));
            // Both the insert and the later update report one row, and the stored value is the
            // latest, v2.
            Assert.Equal(1, ws.PostInt("UpdateParamVal", "QueryID", q.ToString(), "ParameterID", p.ToString(), "ParamValue", "v1"));
            Assert.Equal(1, ws.PostInt("UpdateParamVal", "QueryID", q.ToString(), "ParameterID", p.ToString(), "ParamValue", "v2"));
            Assert.Equal("v2", ParamValue(q, p));
        }

        [Fact]
        public void UpdateParamValByName_SetsTheValue()
        {
            string qn = ServiceFixture.Unique("q"), pn = ServiceFixture.Unique("p");
            int q = NewQuery(qn, "SELECT 1");
            int p = NewParam(pn);
            // The query and parameter are both found by name in domain 1.
            Assert.Equal(1, ws.PostInt("UpdateParamValByName", "QueryName", qn, "ParameterName", pn, "ParamValue", "v", "DomainID", "1"));
            Assert.Equal("v", ParamValue(q, p));
        }

        [Fact]
        public void UpdateParamValByNameByQID_UnknownParameterOrQueryIsMinusOne()
        {
            int q = NewQuery(ServiceFixture.Unique("q"), "SELECT 1");
            string pn = ServiceFixture.Unique("p");
            NewParam(pn);
            // The parameter lives in domain 1, so looking it up in domain 2 gives -1; a query id
            // of -1 also gives -1.
            Assert.Equal(-1, ws.PostInt("UpdateParamValByNameByQID", "QueryID", q.ToString(), "ParameterName", pn, "ParamValue", "v", "DomainID", "2"));
            Assert.Equal(-1, ws.PostInt("UpdateParamValByNameByQID", "QueryID", "-1", "ParameterName", pn, "ParamValue", "v", "DomainID", "1"));
        }
    }
}
