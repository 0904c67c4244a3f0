/*
 * Runs the ODBC layer against live MariaDB and PostgreSQL data sources, with most tests run once
 * per data source through the Dsns member data. Every test gets its connection from one shared,
 * static environment that is put in batch mode first. Each test creates its own uniquely named
 * table, procedure, data source or directory and removes it in a finally block or at the end. The
 * helpers wrap the ref-heavy calls: Connect builds the connect string and checks the result, Run
 * executes a statement and returns its message, and Fetch supplies FetchOne's flags.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.VisualBasic;
using Xunit;

namespace aqtdbinterface.tests
{
    /// <summary>
    /// The ODBC layer against the MariaDB and PostgreSQL data sources that .ci/run sets up (user aqt,
    /// password aqtpw), called the way the program calls it: aqtdbenv.CreateConnection, aqtdb.Connect,
    /// then queries and catalog calls on the connection.
    /// </summary>
    public class DatabaseTests
    {
        /// <summary>
        /// Each entry is one argument array, so every [MemberData(nameof(Dsns))] theory runs twice,
        /// once per data source name.
        /// </summary>
        public static IEnumerable<object[]> Dsns => new[] { new object[] { "AQT_MARIADB" }, new object[] { "AQT_POSTGRES" } };

        /// <summary>
        /// Static, so all tests and both data sources share one environment; it is built once,
        /// before any test uses it.
        /// </summary>
        private static readonly aqtdbenv Env = MakeEnv();

        private static aqtdbenv MakeEnv()
        {
            var env = new aqtdbenv();
            env.SetBatchMode(); // messages go to the trace, never to a window
            return env;
        }

        private static aqtdb Connect(string dsn, string password = "aqtpw")
        {
            aqtdb db = Env.CreateConnection();
            string connect = "DSN=" + dsn + ";UID=aqt;PWD=" + password + ";";
            // With no prompting the driver never opens a dialog, so a missing detail makes Connect
            // fail instead of waiting for input.
            int prompt = ODBC.SQL_DRIVER_NOPROMPT;
            int rc = db.Connect(ref connect, ref prompt);
            // The check is skipped for any other password, so the wrong-password test gets back an
            // unconnected aqtdb it can inspect. A result of 1 also counts as connected, as with
            // success-with-info.
            if (password == "aqtpw") Assert.True(rc == 0 || rc == 1, dsn + ": Connect returned " + rc + ": " + db.GetError());
            return db;
        }

        private static string NewTableName()
        {
            // Ten hex digits of a new GUID give names like "aqt_t" plus ten characters, so a run
            // never meets a table or procedure another run left behind.
            return "aqt_t" + Guid.NewGuid().ToString("N").Substring(0, 10);
        }

        private static string Run(aqtdb db, string sql)
        {
            int rows = 0;
            // Execute gives back the driver's message, and the tests treat an empty string as
            // success; the row count it fills is dropped here.
            return db.Execute(sql, ref rows);
        }

        /// <summary>FetchOne with the flags the program's grid display passes (C# cannot leave out optional ByRef arguments).</summary>
        private static int Fetch(aqtquery q, ref string[] row)
        {
            // Up to 100 columns are fetched per row.
            int maxcol = 100;
            bool f = false, t = true, rtrim = true;
            string s1 = "", s2 = "", s3 = "";
            return q.FetchOne(ref row, ref maxcol, null, ref f, ref f, ref t, ref f, ref f, ref rtrim, ref s1, ref s2, ref s3, ref f, ref f);
        }

        [Theory]
        [MemberData(nameof(Dsns))]
        public void A_query_returns_its_rows_and_column_names(string dsn)
        {
            aqtdb db = Connect(dsn);
            try
            {
                Assert.True(db.Connected);
                Assert.Equal(dsn, db.Properties.Datasource);

                string errmsg = "";
                Collection cols = null;
                Collection rows = db.GetData("select 42 as answer, 'forty two' as words union all select 7, 'seven' order by 1", ref errmsg, ref cols);
                Assert.Equal("", errmsg);
                Assert.Equal(new[] { "answer", "words" }, cols.Cast<aqtcolinfo>().Select(c => c.colname).ToArray());
                Assert.Equal(2, rows.Count);
                // The rows come back in "order by 1" order, so the first row holds 7. Collections
                // are 1-based, and values arrive as strings even for the integer column.
                Assert.Equal(new object[] { "7", "seven" }, ((Collection)rows[1]).Cast<object>().ToArray());
                Assert.Equal(new object[] { "42", "forty two" }, ((Collection)rows[2]).Cast<object>().ToArray());

                // The program's own way: prepare, execute, describe, fetch until 100.
                aqtquery q = db.CreateQuery();
                string sql = "select 'a' as letter, null as nothing";
                Assert.Equal(0, q.Prepare(ref sql));
                bool nowait = false;
                Assert.Equal(0, q.Execute(ref nowait));
                short numcols = 0;
                Assert.Equal(0, q.GetColInfo(ref numcols));
                Assert.Equal(2, numcols);
                // Columns is 1-based too, so index 2 is the second select item.
                Assert.Equal("nothing", ((aqtcolinfo)q.Columns[2]).colname);
                string[] row = null;
                Assert.Equal(0, Fetch(q, ref row));
                Assert.Equal("a", row[1]);
                // A SQL NULL arrives as a null array element, not as an empty string.
                Assert.Null(row[2]);
                // 100 is the end-of-data code. GetNumFetches counts only the fetch that delivered
                // a row, hence 1.
                Assert.Equal(100, Fetch(q, ref row));
                Assert.Equal(1, q.GetNumFetches());
                string place = "test";
                bool remove = true;
                q.CloseQuery(ref place, ref remove);
                // CloseQuery with remove set to true also takes the query out of the connection's
                // Queries collection.
                Assert.Equal(0, db.Queries.Count);
            }
            finally
            {
                db.Disconnect();
            }
        }

        [Theory]
        [MemberData(nameof(Dsns))]
        public void The_catalog_lists_a_table_the_test_made(string dsn)
        {
            aqtdb db = Connect(dsn);
            string table = NewTableName();
            try
            {
                Assert.Equal("", Run(db, "create table " + table + " (id integer not null primary key, label varchar(30))"));

                string errmsg = "";
                Collection tables = db.GetTables("", "TABLE", true, ref errmsg);
                Assert.Equal("", errmsg);
                // SingleOrDefault fails the test if the name appears twice, as well as when it is
                // missing.
                aqtdb_Table found = tables.Cast<aqtdb_Table>().SingleOrDefault(t => t.TableName == table);
                Assert.NotNull(found);
                Assert.Equal("TABLE", found.TableType);

                // The schema is taken from the catalog row, so the same call works whatever
                // default schema each database uses.
                Collection cols = db.GetColumns("", found.SchemaName, table, true, ref errmsg);
                Assert.Equal("", errmsg);
                Assert.Equal(new[] { "id", "label" }, cols.Cast<aqtdb_Column>().Select(c => c.ColName).ToArray());
                // ColNull is true for a NOT NULL column, and id is the first column.
                Assert.True(((aqtdb_Column)cols[1]).ColNull, "id is NOT NULL");
                // ColPrec carries the declared length of varchar(30).
                Assert.Equal(30, ((aqtdb_Column)cols[2]).ColPrec);

                Collection pk = db.GetPrimaryKey("", found.SchemaName, table, ref errmsg);
                Assert.Equal(new[] { "id" }, pk.Cast<aqtdb_PrimaryKey>().Select(k => k.IndColName).ToArray());
            }
            finally
            {
                // The drop runs even when an assertion failed, and its message is ignored so a
                // failed drop cannot hide the first failure.
                Run(db, "drop table " + table);
                db.Disconnect();
            }
        }

        [Theory]
        [MemberData(nameof(Dsns))]
        public void A_failing_statement_returns_the_drivers_message(string dsn)
        {
            aqtdb db = Connect(dsn);
            try
            {
                // A failing statement does not throw; Execute returns the driver's message text,
                // which names the missing table.
                string message = Run(db, "select * from no_such_table_here");
                Assert.Contains("no_such_table_here", message);

                aqtquery q = db.CreateQuery();
                string sql = "select * from no_such_table_here";
                int rc = q.ExecDirect(ref sql);
                // -1 is the error return. The SQLSTATE class 42 is checked by prefix, because the
                // full code differs between the two drivers.
                Assert.Equal(-1, rc);
                Assert.Contains("no_such_table_here", q.GetError());
                Assert.StartsWith("42", q.GetSQLState()); // syntax error or access rule violation
                string place = "test";
                bool remove = true;
                q.CloseQuery(ref place, ref remove);
            }
            finally
            {
                db.Disconnect();
            }
        }

        [Theory]
        [MemberData(nameof(Dsns))]
        public void A_rolled_back_insert_leaves_no_row(string dsn)
        {
            aqtdb db = Connect(dsn);
            string table = NewTableName();
            try
            {
                Assert.Equal("", Run(db, "create table " + table + " (id integer)"));
                bool on = true;
                // Turning the transaction mode on keeps the insert uncommitted until Rollback;
                // without it the row would persist and the final count would be 1.
                Assert.Equal(0, db.SetTransMode(ref on));
                Assert.True(db.InTransaction());

                // The insert goes through a prepared statement with a parameter, as the program's do_sql_new does.
                aqtquery q = db.CreateQuery();
                string sql = "insert into " + table + " (id) values (?)";
                Assert.Equal(0, q.Prepare(ref sql));
                // GetParmInfo asks the driver to describe the single ? marker, which sets
                // numparms.
                Assert.Equal(0, q.GetParmInfo());
                Assert.Equal(1, q.numparms);
                // Parameter values are set as text by 1-based position and then bound before
                // Execute.
                Assert.Equal(0, q.SetParmValue(1, "5"));
                Assert.Equal(0, q.BindParms(true));
                bool nowait = false;
                Assert.Equal(0, q.Execute(ref nowait));
                // GetNumRows reports the rows the insert affected.
                Assert.Equal(1, q.GetNumRows());
                string place = "test";
                bool remove = true;
                q.CloseQuery(ref place, ref remove);

                string errmsg = "";
                // The count runs on the same connection, so it sees the uncommitted row.
                Assert.Equal("1", db.GetDataOneVal("select count(*) from " + table, ref errmsg));
                Assert.Equal(0, db.Rollback());
                on = false;
                // Transaction mode is switched off again after the rollback; the count then shows
                // that no row remains.
                db.SetTransMode(ref on);
                Assert.Equal("0", db.GetDataOneVal("select count(*) from " + table, ref errmsg));
                Assert.Equal("", errmsg);
            }
            finally
            {
                Run(db, "drop table " + table);
                db.Disconnect();
            }
        }

        /// <summary>A procedure's output parameter, bound as the program binds a stored procedure's parameters, gives back its value.</summary>
        [Fact]
        public void A_procedures_output_parameter_comes_back()
        {
            aqtdb db = Connect("AQT_MARIADB");
            string proc = NewTableName();
            try
            {
                // MariaDB only. With a = 21 the procedure sets b to "x" followed by 21 * 2, that
                // is "x42".
                Assert.Equal("", Run(db, "create procedure " + proc + " (in a int, out b varchar(20)) set b = concat('x', a * 2)"));
                aqtquery q = db.CreateQuery();
                string sql = "call " + proc + "(?, ?)";
                Assert.Equal(0, q.Prepare(ref sql));
                // The parameters are declared by hand with AddParm instead of GetParmInfo, and the
                // last argument gives each one's direction.
                q.AddParm("a", ODBC.SQL_INTEGER, 10, 0, 1, ODBC.SQL_PARAM_INPUT);
                q.AddParm("b", ODBC.SQL_VARCHAR, 20, 0, 1, ODBC.SQL_PARAM_OUTPUT);
                Assert.Equal(0, q.SetParmValue(1, "21"));
                Assert.Equal(0, q.BindParms(true));
                bool nowait = false;
                Assert.True(q.Execute(ref nowait) >= 0, q.GetError());
                // The output value is read back after Execute, while the input parameter keeps the
                // "21" it was given.
                Assert.Equal("x42", q.GetParmValue(2));
                Assert.Equal("21", q.GetParmValue(1));
            }
            finally
            {
                Run(db, "drop procedure " + proc);
                db.Disconnect();
            }
        }

        [Theory]
        [MemberData(nameof(Dsns))]
        public void A_wrong_password_fails_with_the_drivers_message(string dsn)
        {
            // The non-default password makes Connect skip its success check, so the failed
            // connection comes back to be inspected.
            aqtdb db = Connect(dsn, "not-the-password");
            Assert.False(db.Connected);
            string message = db.GetError();
            // MariaDB: "Access denied for user 'aqt'@'localhost' (using password: YES)";
            // PostgreSQL: "password authentication failed for user \"aqt\"".
            Assert.Contains("aqt", message);
            Assert.True(message.IndexOf("denied", StringComparison.OrdinalIgnoreCase) >= 0 || message.IndexOf("password", StringComparison.OrdinalIgnoreCase) >= 0, message);
            // The failed connect also leaves a SQLSTATE on the connection.
            Assert.NotEqual("", db.sqlstate);
        }

        [Fact]
        public void IsFunctionSupported_answers_for_the_function_asked()
        {
            // This test disconnects without a finally, so a failed assertion leaves the connection
            // open.
            aqtdb db = Connect("AQT_POSTGRES");
            Assert.True(db.IsFunctionSupported(60));  // SQLForeignKeys
            Assert.False(db.IsFunctionSupported(55)); // SQLBrowseConnect, which the PostgreSQL driver lacks
            db.Disconnect();
        }
    
        [Theory]
        [InlineData("PostgreSQL Unicode", "Servername=localhost;Database=aqttest;Port=5432")]
        [InlineData("MariaDB Unicode", "Server=localhost;Database=aqttest;Port=3306")]
        public void A_data_source_made_with_SQLConfigDataSource_connects_and_goes_again(string driver, string attributes)
        {
            // Eight hex digits of a GUID give a data source name that does not exist yet.
            string dsn = "AQT_T" + Guid.NewGuid().ToString("N").Substring(0, 8);
            // SQLConfigDataSource returns 1 on success and 0 on failure. The attribute string is
            // the DSN name followed by the driver-specific attributes from the inline data.
            Assert.Equal(1, ODBC.SQLConfigDataSource(0, ODBC.ODBC_ADD_DSN, driver, "DSN=" + dsn + ";" + attributes));
            try
            {
                // The new data source is visible at once through the environment's GetDataSources.
                Assert.Contains(dsn, Env.GetDataSources().Cast<aqtdb_DataSource>().Select(d => d.DataSourceName));
                aqtdb db = Connect(dsn);
                string errmsg = "";
                // Each database reports its current database name with a different function,
                // picked by the driver name.
                Assert.Equal("aqttest", db.GetDataOneVal(driver.StartsWith("Maria") ? "select database()" : "select current_database()", ref errmsg));
                db.Disconnect();
            }
            finally
            {
                // Removal sits in finally so the data source does not outlive a failed test.
                Assert.Equal(1, ODBC.SQLConfigDataSource(IntPtr.Zero, ODBC.ODBC_REMOVE_DSN, driver, "DSN=" + dsn));
            }
            Assert.DoesNotContain(dsn, Env.GetDataSources().Cast<aqtdb_DataSource>().Select(d => d.DataSourceName));
            int code = 0, length = 0;
            string message = "";
            // A second removal fails with 0, and SQLInstallerError(1, ...) returns 0 while filling
            // in the first error's message.
            Assert.Equal(0, ODBC.SQLConfigDataSource(IntPtr.Zero, ODBC.ODBC_REMOVE_DSN, driver, "DSN=" + dsn)); // no longer there
            Assert.Equal(0, ODBC.SQLInstallerError(1, ref code, ref message, 255, ref length));
            Assert.Contains("is not in the user odbc.ini", message);

            // Adding a data source for an unknown driver fails too, and the error message names
            // that driver.
            Assert.Equal(0, ODBC.SQLConfigDataSource(0, ODBC.ODBC_ADD_DSN, "No Such Driver", "DSN=" + dsn));
            Assert.Equal(0, ODBC.SQLInstallerError(1, ref code, ref message, 255, ref length));
            Assert.Contains("No Such Driver", message);
        }

        [Theory]
        [MemberData(nameof(Dsns))]
        public void Connect_with_the_calling_window_and_a_prompt_type_as_the_program_does(string dsn)
        {
            // The form serves as the calling window the program passes, and the using block
            // disposes it afterwards.
            using (var form = new System.Windows.Forms.Form())
            {
                aqtdb db = Env.CreateConnection();
                string connect = "DSN=" + dsn + ";UID=aqt;PWD=aqtpw;";
                // Unlike the helper, this connect allows the driver to complete the connection;
                // ConnectInfo then holds the completed connect string.
                int prompt = ODBC.SQL_DRIVER_COMPLETE;
                int rc = db.Connect(ref connect, ref prompt, form);
                Assert.True(rc == 0 || rc == 1, db.GetError());
                Assert.Contains("UID=aqt", db.ConnectInfo);
                Assert.Equal(0, db.Disconnect());
                // After Disconnect the same aqtdb object is connected again, this time without a
                // password.
                Assert.False(db.Connected);

                // Missing details are not prompted for under Mono: the driver says what is missing.
                connect = "DSN=" + dsn + ";UID=aqt;";
                // With no password and no prompt shown, the connect fails with -1 and the driver's
                // message.
                rc = db.Connect(ref connect, ref prompt, form);
                Assert.Equal(-1, rc);
                Assert.NotEqual("", db.GetError());
            }
        }

        [Theory]
        [MemberData(nameof(Dsns))]
        public void Binary_values_come_back_as_hex_as_text_or_as_LOB_files(string dsn)
        {
            aqtdb db = Connect(dsn);
            string table = NewTableName();
            // The flag picks the binary column type and the hex literal syntax of each database.
            bool postgres = dsn == "AQT_POSTGRES";
            try
            {
                Assert.Equal("", Run(db, "create table " + table + " (b " + (postgres ? "bytea" : "longblob") + ")"));
                Assert.Equal("", Run(db, "insert into " + table + " values (" + (postgres ? "'\\x414243'::bytea" : "x'414243'") + ")"));
                string errmsg = "";
                // By default binary values come back as hex with a "0x" prefix; with optbin set to
                // 1 the same bytes come back as text.
                Assert.Equal("0x414243", db.GetDataOneVal("select b from " + table, ref errmsg));
                db.Options.optbin = 1;
                Assert.Equal("ABC", db.GetDataOneVal("select b from " + table, ref errmsg));
                // optbin is reset before the file-based read below.
                db.Options.optbin = 0;

                // As do_sql_new asks for them: BLOBs written to files aqtNN_row_col.dat in lobfiledir.
                db.Options.lobfiledir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), table);
                aqtquery q = db.CreateQuery();
                string sql = "select b from " + table;
                Assert.Equal(0, q.ExecDirect(ref sql));
                short numcols = 0;
                Assert.Equal(0, q.GetColInfo(ref numcols));
                string caller = "test";
                int maxlen = 100;
                bool asFiles = true, lobInfo = false, always = false, forFile = false;
                // With the files flag set, BindCols reports through lobInfo that the result has a
                // LOB column.
                Assert.Equal(0, q.BindCols(ref caller, ref maxlen, ref asFiles, ref lobInfo, ref always, ref forFile));
                Assert.True(lobInfo);
                // With sequence 7 the file for row 1, column 1 is named aqt07_1_1.dat, and the
                // fetched value is that file's full path, not the data.
                q.SetLobFileSeq(7);
                string[] row = null;
                Assert.Equal(0, Fetch(q, ref row));
                Assert.Equal(System.IO.Path.Combine(db.Options.lobfiledir, "aqt07_1_1.dat"), row[1]);
                // The file holds the raw bytes of the value, not its hex text.
                Assert.Equal(new byte[] { 0x41, 0x42, 0x43 }, System.IO.File.ReadAllBytes(row[1]));
                string place = "test";
                bool remove = true;
                q.CloseQuery(ref place, ref remove);
                System.IO.Directory.Delete(db.Options.lobfiledir, true);
            }
            finally
            {
                Run(db, "drop table " + table);
                db.Disconnect();
            }
        }

        /// <summary>
        /// A query's time counts from its start: the program takes the time its dialogs (parameters, export) were
        /// open between Prepare and the fetch away from it.
        /// </summary>
        [Fact]
        public void A_querys_time_counts_from_its_start_a_wait_before_execute_included()
        {
            aqtdb db = Connect("AQT_MARIADB");
            try
            {
                aqtquery q = db.CreateQuery();
                string sql = "select 1";
                Assert.Equal(0, q.Prepare(ref sql));
                // A one-second pause between Prepare and Execute, so a timer started at Prepare
                // must report at least 1.0 seconds; 60 only bounds a stalled run.
                System.Threading.Thread.Sleep(1000);
                bool nowait = false;
                Assert.Equal(0, q.Execute(ref nowait));
                Assert.InRange(q.GetQueryTime(), 1.0, 60.0);
            }
            finally
            {
                db.Disconnect();
            }
        }
}
}
