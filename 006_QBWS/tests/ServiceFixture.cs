/*
 * Sets up the test environment and gives tests helpers to drive the hosted web service. The
 * constructor walks up from the test binary's folder until it finds stubs/db.sh, runs that script
 * to start the database, and then starts the service with serve.sh. Dispose stops the service only
 * if it was not already answering before the fixture started it. Tests call web methods over HTTP
 * POST with form-encoded pairs through PostRaw, Post and PostInt, and read returned DataSet rows
 * with Rows. Sql writes test data straight into the OneKey database, and Unique makes distinct
 * names for that data.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net.Http;
using System.Xml.Linq;
using MySqlConnector;

namespace QBWS.Tests
{
    // Starts the database and the hosted service (nginx + fastcgi-mono-server4) with the part's scripts.
    public class ServiceFixture : IDisposable
    {
        public const string OneKey = @"Provider=sqloledb;Data Source=localhost\SQLEXPRESS;Initial Catalog=OneKey;User Id=sa;Password=YOUR_PASSWORD";
        static readonly XNamespace Ns = "http://querybuilder.example/webservices/";
        readonly string root;
        readonly bool started;
        readonly HttpClient http = new HttpClient(new HttpClientHandler { UseProxy = false }) { Timeout = TimeSpan.FromSeconds(120) };
        /// <summary>
        /// The base address ends in a slash so a method name can be appended directly; the port
        /// comes from QBWS_PORT and defaults to 8080.
        /// </summary>
        public string Url = "http://127.0.0.1:" + (Environment.GetEnvironmentVariable("QBWS_PORT") ?? "8080") + "/QBWS.asmx/";

        public ServiceFixture()
        {
            root = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(root, "stubs", "db.sh"))) root = Path.GetDirectoryName(root);
            Bash("stubs/db.sh start");
            // The check runs after the database starts but before serve.sh, so started is true
            // only when the service was not already up; Dispose then stops only a service this
            // fixture launched.
            started = !Running();
            Bash("006_QBWS/src/serve.sh start");
        }

        public void Dispose()
        {
            if (started) Bash("006_QBWS/src/serve.sh stop");
        }

        bool Running()
        {
            // A refused connection surfaces from .Result as an AggregateException and counts as
            // not running, the same as a non-success status.
            try { return http.GetAsync(Url.TrimEnd('/')).Result.IsSuccessStatusCode; }
            catch (AggregateException) { return false; }
        }

        void Bash(string script)
        {
            // The script path is resolved against the repository root, so "stubs/db.sh start"
            // works from any test output folder.
            var p = Process.Start(new ProcessStartInfo("bash", script) { WorkingDirectory = root, UseShellExecute = false });
            p.WaitForExit();
            if (p.ExitCode != 0) throw new InvalidOperationException("bash " + script + " failed");
        }

        // HTTP POST to a web method; returns the status code and the response document.
        public HttpResponseMessage PostRaw(string method, params string[] nameValues)
        {
            var form = new List<KeyValuePair<string, string>>();
            // Arguments are taken as name/value pairs, so ("a","1","b","2") posts a=1 and b=2; an
            // odd count throws IndexOutOfRangeException on the last name.
            for (int i = 0; i < nameValues.Length; i += 2) form.Add(new KeyValuePair<string, string>(nameValues[i], nameValues[i + 1]));
            return http.PostAsync(Url + method, new FormUrlEncodedContent(form)).Result;
        }

        public XDocument Post(string method, params string[] nameValues)
        {
            var r = PostRaw(method, nameValues);
            string body = r.Content.ReadAsStringAsync().Result;
            // A failed call throws with the response body in the message, so server errors show up
            // in the test output.
            if (!r.IsSuccessStatusCode) throw new InvalidOperationException(method + ": " + body);
            return XDocument.Parse(body);
        }

        public int PostInt(string method, params string[] nameValues)
        {
            // Root.Value is all the text of the root element, so a response like <int>42</int>
            // gives 42; non-numeric text throws FormatException.
            return int.Parse(Post(method, nameValues).Root.Value);
        }

        // Rows of a returned DataSet: each row element as name -> text.
        public static List<Dictionary<string, string>> Rows(XDocument ds, string table)
        {
            // Only elements directly under NewDataSet or Params count as rows, so same-named
            // elements nested deeper are skipped; duplicate child names within one row would make
            // ToDictionary throw.
            return ds.Descendants(table).Where(e => e.Parent.Name.LocalName == "NewDataSet" || e.Parent.Name.LocalName == "Params")
                .Select(e => e.Elements().ToDictionary(c => c.Name.LocalName, c => c.Value)).ToList();
        }

        // Test data straight into OneKey (new SQL, values as parameters).
        public object Sql(string sql, params object[] values)
        {
            using (var cn = new MySqlConnection("Server=127.0.0.1;Port=3306;Database=OneKey;User ID=sa;SslMode=None"))
            {
                cn.Open();
                var cmd = new MySqlCommand(sql, cn);
                // Values bind by position to @p0, @p1 and so on, which the SQL text must use.
                for (int i = 0; i < values.Length; i++) cmd.Parameters.AddWithValue("@p" + i, values[i]);
                // ExecuteScalar returns the first column of the first row, or null when no rows
                // come back.
                return cmd.ExecuteScalar();
            }
        }

        /// <summary>
        /// Appends the first 8 hex characters of a new GUID, so Unique("T") gives "T" followed by 8
        /// hex digits.
        /// </summary>
        public static string Unique(string prefix) { return prefix + Guid.NewGuid().ToString("N").Substring(0, 8); }
    }
}
