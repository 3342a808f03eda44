// Stand-in for the maker's internal resource web service (InternalResourceV4/InternalResourceService.svc)
// and the SQL Server behind it, for the utility library's InternalResource calls. A plain
// HttpListener reads the SOAP request by local names (Mono's ServiceHost
// can't be used), decrypts the request message, carries it out and answers with the encrypted
// response message the library reads back. SQL runs on SQLite files (one per database name) in the
// data folder, made from seed.sql; FOR XML PATH(...), root(...) and TOP n become the same XML.
// Files and folders are on the local disk ('\' becomes '/', so \\srv\dir is /srv/dir).
// Run: mono InternalResourceService.exe 127.0.0.1:PORT DATAFOLDER
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Xml;
using Mono.Data.Sqlite;

namespace InternalResourceService
{
    public static class Program
    {
        // InternalResource.KEY in the utility library: both ends DES-encrypt with its first 8 characters.
        private const string Key = "KEY_HERE";
        private static readonly byte[] IV = { 0x12, 0x34, 0x56, 0x78, 0x90, 0xAB, 0xCD, 0xEF };
        private const string ResponseNs = "http://Fenlevel.Integration.Utility.Library.v4/messages/winsvc-response";
        private static readonly object Gate = new object();
        private static string dataFolder;

        public static void Main(string[] args)
        {
            Start(args[0], args.Length > 1 ? args[1] : "Data");
            Console.WriteLine("Internal resource service on http://" + args[0] + "/InternalResourceV4/InternalResourceService.svc");
            Thread.Sleep(Timeout.Infinite);
        }

        public static HttpListener Start(string address, string folder)
        {
            dataFolder = Path.GetFullPath(folder);
            Directory.CreateDirectory(dataFolder);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://" + address + "/InternalResourceV4/");
            listener.Start();
            new Thread(() =>
            {
                while (listener.IsListening)
                {
                    HttpListenerContext context;
                    try { context = listener.GetContext(); } catch (Exception) { return; }
                    ThreadPool.QueueUserWorkItem(_ => Serve(context));
                }
            }) { IsBackground = true }.Start();
            return listener;
        }

        private static void Serve(HttpListenerContext context)
        {
            var envelope = new XmlDocument();
            envelope.Load(context.Request.InputStream);
            var request = new XmlDocument();
            request.LoadXml(Des(envelope.SelectSingleNode("//*[local-name()='RequestMessage']").InnerText, false));
            string answer;
            lock (Gate) answer = Handle(request.DocumentElement);
            Console.WriteLine(request.DocumentElement.LocalName);
            byte[] body = Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=\"http://schemas.xmlsoap.org/soap/envelope/\"><s:Body>"
                + "<ResponseMessage>" + Des(answer, true)
                + "</ResponseMessage></s:Body></s:Envelope>");
            context.Response.ContentType = "text/xml; charset=utf-8";
            context.Response.OutputStream.Write(body, 0, body.Length);
            context.Response.Close();
        }

        private static string Des(string text, bool encrypt)
        {
            using (var des = new DESCryptoServiceProvider())
            {
                byte[] key = Encoding.UTF8.GetBytes(Key.Substring(0, 8));
                ICryptoTransform transform = encrypt ? des.CreateEncryptor(key, IV) : des.CreateDecryptor(key, IV);
                byte[] input = encrypt ? Encoding.UTF8.GetBytes(text) : Convert.FromBase64String(text);
                byte[] output = transform.TransformFinalBlock(input, 0, input.Length);
                return encrypt ? Convert.ToBase64String(output) : Encoding.UTF8.GetString(output);
            }
        }

        // Carries out one request, told apart by its root element name, and writes the response
        // message the library deserializes; a failure comes back in IsError and ErrorMessages.
        private static string Handle(XmlElement request)
        {
            string name = request.LocalName;
            Func<string, string> field = n => request[n] == null ? null : request[n].InnerText;
            string type = name == "ExecuteSqlScalarRequestMessage" || name == "GetFileRequestMessage" ? "String"
                : name == "FileExistsRequestMessage" || name == "FolderExistsRequestMessage" ? "Boolean"
                : name == "PutFileRequestMessage" || name.EndsWith("FolderRequestMessage") ? "" : "Xml";
            SqliteConnection connection = null;
            Func<SqliteConnection> db = () => connection = connection ?? Open(name == "GetAccountRequestMessage" ? "Directory" : field("Database"));
            try
            {
                string path = (field("Path") ?? field("FileName") ?? "").Replace('\\', '/');
                var parms = Parameters(request);
                switch (name)
                {
                    case "ExecuteSqlScalarRequestMessage":
                        return Reply(type, "Value", Sql.Scalar(db(), field("SqlStatement"), parms), null);
                    case "ExecuteSqlQueryRequestMessage":
                        return Reply(type, "ResponseXml", Sql.Query(db(), field("SqlXmlStatement"), parms), null);
                    case "ExecuteSqlStoredProcedureRequestMessage":
                        return Reply(type, "ResponseXml", Sql.Procedure(db(), field("ExecuteStatement"), parms), null);
                    case "GetMessageWarehouseQueuePropertiesRequestMessage":
                        return Reply(type, "ResponseXml", Warehouse.QueueProperties(db(), request), null);
                    case "GetMessageWarehouseEditResultRequestMessage":
                        return Reply(type, "ResponseXml", Sql.Query(db(), "SELECT * FROM EditResult WHERE EditResultID = @EditResultID FOR XML PATH('EditResult')", Fields(request)), null);
                    case "GetMessageWarehouseEditResultsRequestMessage":
                        return Reply(type, "ResponseXml", Warehouse.EditResults(db(), request), null);
                    case "GetAccountRequestMessage":
                        // The library reads an empty answer as "Account Not Found".
                        string account = Sql.Query(db(), "SELECT AccountName, AccountDomain, DisplayName, Mail, Department FROM DirectoryAccount "
                            + "WHERE AccountName = @AccountName AND AccountDomain = @AccountDomain FOR XML PATH('Account')", Fields(request));
                        return account == null ? "" : Reply(type, "ResponseXml", account, null);
                    case "GetFileRequestMessage":
                        return Reply(type, "Value", Convert.ToBase64String(File.ReadAllBytes(path)), null);
                    case "PutFileRequestMessage":
                        File.WriteAllBytes(path, Convert.FromBase64String(field("FileBinaryEncodedString")));
                        return Reply(type, null, null, null);
                    case "FileExistsRequestMessage":
                        return Reply(type, "BooleanValue", File.Exists(path) ? "true" : "false", null);
                    case "FolderExistsRequestMessage":
                        return Reply(type, "BooleanValue", Directory.Exists(path) ? "true" : "false", null);
                    case "CreateFolderRequestMessage":
                        Directory.CreateDirectory(path);
                        return Reply(type, null, null, null);
                    case "DeleteFolderRequestMessage":
                        Directory.Delete(path, field("Recursive") == "true");
                        return Reply(type, null, null, null);
                    default:
                        throw new NotSupportedException("Unknown request " + name);
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine(name + ": " + ex.Message);
                return Reply(type, null, null, ex.Message);
            }
            finally
            {
                if (connection != null) connection.Dispose();
            }
        }

        private static string Reply(string type, string member, string value, string error)
        {
            var text = new StringBuilder("<" + type + "ResponseMessage xmlns:r=\"" + ResponseNs + "\"><r:IsError>" + (error != null ? "true" : "false") + "</r:IsError>");
            if (error != null) text.Append("<r:ErrorMessages>" + Escape(error) + "</r:ErrorMessages>");
            text.Append("<r:ErrorLocationCode>0</r:ErrorLocationCode>");
            if (value != null) text.Append("<r:" + member + ">" + (member == "ResponseXml" ? value : Escape(value)) + "</r:" + member + ">");
            return text.Append("</" + type + "ResponseMessage>").ToString();
        }

        internal static string Escape(string text)
        {
            return System.Security.SecurityElement.Escape(text);
        }

        // ParametersArray: name at each even index, its value after it.
        private static Dictionary<string, object> Parameters(XmlElement request)
        {
            var parms = new Dictionary<string, object>();
            XmlNodeList items = request.SelectNodes("ParametersArray/string");
            for (int i = 0; i + 1 < items.Count; i += 2)
            {
                var value = (XmlElement)items[i + 1];
                parms[items[i].InnerText] = value.GetAttribute("nil", "http://www.w3.org/2001/XMLSchema-instance") == "true" ? (object)DBNull.Value : value.InnerText;
            }
            return parms;
        }

        // The request's own fields as @Name parameters, for the stand-in's own SQL.
        internal static Dictionary<string, object> Fields(XmlElement request)
        {
            var parms = new Dictionary<string, object>();
            foreach (XmlNode node in request.ChildNodes)
                if (node is XmlElement && node.LocalName != "ParametersArray")
                    parms["@" + node.LocalName] = node.InnerText;
            return parms;
        }

        private static SqliteConnection Open(string database)
        {
            string file = Path.Combine(dataFolder, Regex.Replace(string.IsNullOrEmpty(database) ? "master" : database, @"[^\w.-]", "_") + ".db");
            bool isNew = !File.Exists(file);
            var connection = new SqliteConnection("Data Source=" + file);
            connection.Open();
            if (isNew)
            {
                using (var reader = new StreamReader(typeof(Program).Assembly.GetManifestResourceStream("seed.sql")))
                using (var command = new SqliteCommand(reader.ReadToEnd(), connection))
                    command.ExecuteNonQuery();
            }
            return connection;
        }
    }

    // SQL Server statements on SQLite: TOP n becomes LIMIT n, and FOR XML PATH('row'), root('root')
    // writes each row as an element named row (a column named '@x' as attribute x, NULL left out).
    internal static class Sql
    {
        private static readonly Regex Wrapped = new Regex(@"^\s*SELECT\s*\((.*)\s+FOR\s+XML\s+PATH\s*\(\s*'(\w+)'\s*\)\s*,\s*TYPE\s*\)\s*FOR\s+XML\s+PATH\s*\(\s*'(\w+)'\s*\)\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private static readonly Regex ForXml = new Regex(@"^(.*?)\s+FOR\s+XML\s+PATH\s*\(\s*'(\w+)'\s*\)(?:\s*,\s*ROOT\s*\(\s*'(\w+)'\s*\))?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private static readonly Regex Top = new Regex(@"^\s*SELECT\s+TOP\s*\(?\s*(\d+)\s*\)?\s", RegexOptions.IgnoreCase);
        private static readonly Regex Exec = new Regex(@"^\s*EXEC(?:UTE)?\s+(?:\[?dbo\]?\.)?\[?(\w+)\]?(.*)$", RegexOptions.IgnoreCase | RegexOptions.Singleline);

        public static string Scalar(SqliteConnection connection, string sql, Dictionary<string, object> parms)
        {
            using (SqliteCommand command = Command(connection, sql, parms))
            {
                object value = command.ExecuteScalar();
                return value == null || value is DBNull ? null : Convert.ToString(value, CultureInfo.InvariantCulture);
            }
        }

        // The XML of a FOR XML query, or null when it gives no rows (and no wrapping element).
        public static string Query(SqliteConnection connection, string sql, Dictionary<string, object> parms)
        {
            Match wrapped = Wrapped.Match(sql);
            if (wrapped.Success)
                return "<" + wrapped.Groups[3].Value + ">" + Rows(connection, wrapped.Groups[1].Value, wrapped.Groups[2].Value, parms) + "</" + wrapped.Groups[3].Value + ">";
            Match forXml = ForXml.Match(sql);
            if (!forXml.Success) throw new NotSupportedException("Not a FOR XML PATH query");
            string rows = Rows(connection, forXml.Groups[1].Value, forXml.Groups[2].Value, parms);
            if (rows.Length == 0) return null;
            if (forXml.Groups[3].Success) return "<" + forXml.Groups[3].Value + ">" + rows + "</" + forXml.Groups[3].Value + ">";
            var fragment = new XmlDocument();
            fragment.LoadXml("<x>" + rows + "</x>");
            // Without ROOT, only the first row's element is returned; SQL Server's FOR XML PATH
            // returns the elements of every row.
            return fragment.DocumentElement.FirstChild.OuterXml;
        }

        // EXEC name [@Formal = @actual | 'text' | number, ...]: runs the body kept in StoredProcedure.
        public static string Procedure(SqliteConnection connection, string statement, Dictionary<string, object> parms)
        {
            Match exec = Exec.Match(statement);
            if (!exec.Success) throw new NotSupportedException("Not an EXEC statement");
            foreach (string argument in exec.Groups[2].Value.Split(','))
            {
                string[] pair = argument.Split(new[] { '=' }, 2);
                // An argument without '=' is skipped, while SQL Server binds a positional argument
                // to the procedure's parameters in their declared order.
                if (pair.Length < 2) continue;
                string value = pair[1].Trim();
                parms[pair[0].Trim()] = value.StartsWith("@") ? parms[value] : value.Trim('\'');
            }
            string body;
            using (SqliteCommand command = Command(connection, "SELECT Body FROM StoredProcedure WHERE Name = @Name", new Dictionary<string, object> { { "@Name", exec.Groups[1].Value } }))
                body = command.ExecuteScalar() as string;
            if (body == null) throw new InvalidOperationException("Could not find stored procedure '" + exec.Groups[1].Value + "'.");
            // The stored body must itself be a FOR XML PATH query, or Query throws
            // NotSupportedException; a SQL Server procedure can run any T-SQL.
            return Query(connection, body, parms);
        }

        private static string Rows(SqliteConnection connection, string sql, string row, Dictionary<string, object> parms)
        {
            var xml = new StringBuilder();
            using (SqliteCommand command = Command(connection, sql, parms))
            using (SqliteDataReader reader = command.ExecuteReader())
            {
                while (reader.Read())
                {
                    var attributes = new StringBuilder();
                    var elements = new StringBuilder();
                    for (int i = 0; i < reader.FieldCount; i++)
                    {
                        if (reader.IsDBNull(i)) continue;
                        string column = reader.GetName(i).Trim('\'', '[', ']');
                        object raw = reader.GetValue(i);
                        string value = Program.Escape(raw is byte[] ? Convert.ToBase64String((byte[])raw) : Convert.ToString(raw, CultureInfo.InvariantCulture));
                        // Only a leading '@' in a column name is interpreted. SQL Server's PATH
                        // aliases, such as 'a/b' for nested elements or 'text()' for bare text,
                        // are written here as the element name as it stands.
                        if (column.StartsWith("@")) attributes.Append(" " + column.Substring(1) + "=\"" + value + "\"");
                        else elements.Append("<" + column + ">" + value + "</" + column + ">");
                    }
                    xml.Append("<" + row + attributes + ">" + elements + "</" + row + ">");
                }
            }
            return xml.ToString();
        }

        private static SqliteCommand Command(SqliteConnection connection, string sql, Dictionary<string, object> parms)
        {
            Match top = Top.Match(sql);
            // Only a plain row count is rewritten; SQL Server's TOP n PERCENT and WITH TIES have
            // no LIMIT form here.
            if (top.Success) sql = "SELECT " + sql.Substring(top.Length) + " LIMIT " + top.Groups[1].Value;
            var command = new SqliteCommand(sql, connection);
            foreach (KeyValuePair<string, object> parm in parms)
                if (sql.IndexOf(parm.Key, StringComparison.OrdinalIgnoreCase) >= 0) command.Parameters.AddWithValue(parm.Key, parm.Value);
            return command;
        }
    }

    // The message warehouse requests, on the QueueProperties, QueueKeyField and EditResult tables.
    internal static class Warehouse
    {
        public static string QueueProperties(SqliteConnection connection, XmlElement request)
        {
            string queue = Sql.Query(connection, "SELECT QueuePropertiesID, QueueName, Integration, Description FROM QueueProperties "
                + "WHERE (@QueueName = '' OR QueueName = @QueueName) AND (@QueuePropertiesID = '' OR QueuePropertiesID = @QueuePropertiesID) "
                + "ORDER BY QueuePropertiesID FOR XML PATH('QueueProperties')", Defaults(Program.Fields(request), "@QueueName", "@QueuePropertiesID"));
            if (queue == null || !string.Equals(request["IncludeKeyFields"] == null ? null : request["IncludeKeyFields"].InnerText, "true", StringComparison.OrdinalIgnoreCase))
                return queue;
            var doc = new XmlDocument();
            doc.LoadXml(queue);
            string keys = Sql.Query(connection, "SELECT FieldName, XPath FROM QueueKeyField WHERE QueuePropertiesID = @ID ORDER BY FieldName FOR XML PATH('KeyField'), root('KeyFields')",
                new Dictionary<string, object> { { "@ID", doc.DocumentElement["QueuePropertiesID"].InnerText } });
            return keys == null ? queue : queue.Insert(queue.LastIndexOf("</"), keys);
        }

        public static string EditResults(SqliteConnection connection, XmlElement request)
        {
            var parms = Defaults(Program.Fields(request), "@MessageIdentification", "@Integration", "@ItemIdentification");
            parms["@OutstandingOnly"] = parms.ContainsKey("@OutstandingOnly") && (string)parms["@OutstandingOnly"] == "true" ? 1 : 0;
            return Sql.Query(connection, "SELECT * FROM EditResult WHERE (@MessageIdentification = '' OR MessageIdentification = @MessageIdentification) "
                + "AND (@Integration = '' OR Integration = @Integration) AND (@ItemIdentification = '' OR ItemIdentification = @ItemIdentification) "
                + "AND (@OutstandingOnly = 0 OR Outstanding = 1) ORDER BY EditResultID FOR XML PATH('EditResult'), root('EditResults')", parms);
        }

        // A field the library left Nothing is not sent; it matches everything, as an empty one does.
        private static Dictionary<string, object> Defaults(Dictionary<string, object> parms, params string[] names)
        {
            foreach (string name in names)
                if (!parms.ContainsKey(name)) parms[name] = "";
            return parms;
        }
    }
}
