using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Http;
using System.Text.RegularExpressions;
using MySqlConnector;

namespace CallCenter.Tests
{
    /// <summary>A browser-like client of the running site: keeps cookies, reads the hidden form
    /// fields of the last page and posts them back with the given control values.</summary>
    public class Site : IDisposable
    {
        public static readonly string Root = Environment.GetEnvironmentVariable("SITE_URL") ?? "http://127.0.0.1:8080/CallCenter/";
        public const string Db = "Server=127.0.0.1;Port=3306;Database=belvonia;User ID=callcenter;Password=callcenter;";
        readonly HttpClient http;
        public string Html { get; private set; }
        public Uri Url { get; private set; }
        /// <summary>The charset the last page was served with (a browser reads its text in it).</summary>
        public string CharSet { get; private set; }

        public Site()
        {
            http = new HttpClient(new HttpClientHandler { CookieContainer = new CookieContainer(), AllowAutoRedirect = true });
            http.Timeout = TimeSpan.FromMinutes(2);
        }

        public string Get(string path)
        {
            return Read(http.GetAsync(new Uri(new Uri(Root), path)).Result);
        }

        /// <summary>The content type and bytes the site answers at the given path (pictures).</summary>
        public (string contentType, byte[] content) GetBytes(string path)
        {
            var response = http.GetAsync(new Uri(new Uri(Root), path)).Result;
            return (response.Content.Headers.ContentType?.MediaType, response.Content.ReadAsByteArrayAsync().Result);
        }

        /// <summary>Posts the current page's form back as a browser does: every input of the form
        /// (hidden and text fields, text areas, selected options (a drop-down's first one when none
        /// is, a list box none), ticked boxes), with the given
        /// values in their place (a null value leaves the control out, as an unticked box); a form
        /// holding a file box goes as multipart with an empty file part.</summary>
        public string Post(Dictionary<string, string> values)
        {
            return Post(values, new (string, string, byte[])[0]);
        }

        /// <summary>Posts the current page's form back as multipart/form-data (a browser's file
        /// upload), with its fields, the given values and the given files (control name, file
        /// name, content); the form's other file boxes go as empty file parts.</summary>
        public string Post(Dictionary<string, string> values, params (string field, string fileName, byte[] content)[] files)
        {
            var form = new List<KeyValuePair<string, string>>();
            var fileBoxes = new List<string>();
            var html = Regex.Match(Html, "<form.*</form>", RegexOptions.IgnoreCase | RegexOptions.Singleline).Value;
            // A tag runs to the first '>' outside a quoted attribute value.
            foreach (Match m in Regex.Matches(html, "(?<tag><(input|textarea|select)\\b(?:[^>\"']|\"[^\"]*\"|'[^']*')*>)(?:(?<=<textarea\\b(?:[^>\"']|\"[^\"]*\"|'[^']*')*>)(.*?)</textarea>|(?<=<select\\b(?:[^>\"']|\"[^\"]*\"|'[^']*')*>)(.*?)</select>)?", RegexOptions.IgnoreCase | RegexOptions.Singleline))
            {
                var tag = m.Groups["tag"].Value;
                var name = Attribute(tag, "name");
                if (name == null || Regex.IsMatch(tag, "\\sdisabled\\b", RegexOptions.IgnoreCase)) continue;
                var kind = m.Groups[1].Value.ToLowerInvariant();
                if (kind == "textarea")
                    form.Add(new KeyValuePair<string, string>(name, Regex.Replace(WebUtility.HtmlDecode(m.Groups[2].Value), "^\r?\n", "")));
                else if (kind == "select")
                {
                    var options = Regex.Matches(m.Groups[3].Value, "<option[^>]*>", RegexOptions.IgnoreCase);
                    var chosen = false;
                    foreach (Match o in options)
                        if (Regex.IsMatch(o.Value, "\\sselected\\b", RegexOptions.IgnoreCase))
                        { form.Add(new KeyValuePair<string, string>(name, Attribute(o.Value, "value") ?? "")); chosen = true; }
                    if (!chosen && options.Count > 0 && !Regex.IsMatch(tag, "\\smultiple\\b|\\ssize=\"([2-9]|\\d{2,})\"", RegexOptions.IgnoreCase))
                        form.Add(new KeyValuePair<string, string>(name, Attribute(options[0].Value, "value") ?? ""));
                }
                else
                {
                    var type = (Attribute(tag, "type") ?? "text").ToLowerInvariant();
                    if (type == "file") fileBoxes.Add(name);
                    else if (type == "checkbox" || type == "radio")
                    {
                        if (Regex.IsMatch(tag, "\\schecked\\b", RegexOptions.IgnoreCase))
                            form.Add(new KeyValuePair<string, string>(name, Attribute(tag, "value") ?? "on"));
                    }
                    else if (type != "submit" && type != "image" && type != "button" && type != "reset")
                        form.Add(new KeyValuePair<string, string>(name, Attribute(tag, "value") ?? ""));
                }
            }
            foreach (var kv in values)
            {
                form.RemoveAll(f => f.Key == kv.Key);
                if (kv.Value != null) form.Add(kv);
            }
            var action = WebUtility.HtmlDecode(Regex.Match(Html, "<form[^>]*action=\"([^\"]*)\"", RegexOptions.IgnoreCase).Groups[1].Value);
            if (files.Length != 0 || fileBoxes.Count != 0)
            {
                var multipart = new MultipartFormDataContent();
                foreach (var kv in form) multipart.Add(new StringContent(kv.Value), "\"" + kv.Key + "\"");
                var parts = new List<(string field, string fileName, byte[] content)>(files);
                foreach (var box in fileBoxes)
                    if (!parts.Exists(f => f.field == box)) parts.Add((box, "", new byte[0]));
                foreach (var f in parts)
                {
                    var file = new ByteArrayContent(f.content);
                    file.Headers.ContentType = new System.Net.Http.Headers.MediaTypeHeaderValue("application/octet-stream");
                    multipart.Add(file, "\"" + f.field + "\"", "\"" + f.fileName + "\"");
                }
                return Read(http.PostAsync(new Uri(Url, action), multipart).Result);
            }
            // Encoded by hand: FormUrlEncodedContent refuses values longer than Uri's limit (large view states).
            var body = string.Join("&", System.Linq.Enumerable.Select(form, kv => WebUtility.UrlEncode(kv.Key) + "=" + WebUtility.UrlEncode(kv.Value)));
            return Read(http.PostAsync(new Uri(Url, action), new StringContent(body, System.Text.Encoding.UTF8, "application/x-www-form-urlencoded")).Result);
        }

        static string Attribute(string tag, string name)
        {
            var m = Regex.Match(tag, "\\s" + name + "\\s*=\\s*(?:\"([^\"]*)\"|'([^']*)')", RegexOptions.IgnoreCase);
            return m.Success ? WebUtility.HtmlDecode(m.Groups[1].Success ? m.Groups[1].Value : m.Groups[2].Value) : null;
        }

        public void SignIn(string user = "admin", string password = "Admin#2026")
        {
            Get("Modules/Users/WebUI/Login.aspx");
            Post(new Dictionary<string, string> {
                { Name("UserName"), user }, { Name("Password"), password }, { Name("LoginButton"), "Log In" } });
        }

        /// <summary>The posted name of the control whose id ends with the given one.</summary>
        public string Name(string id)
        {
            var m = Regex.Match(Html, "name=\"([^\"]*\\$" + id + ")\"");
            return m.Success ? m.Groups[1].Value : id;
        }

        string Read(HttpResponseMessage response)
        {
            Url = response.RequestMessage.RequestUri;
            CharSet = response.Content.Headers.ContentType?.CharSet;
            Html = response.Content.ReadAsStringAsync().Result;
            return Html;
        }

        /// <summary>On the export options that an export button led to, chooses Excel and validates;
        /// returns the path (Upload/Temp/...) of the sheet that the page then opens.</summary>
        public string ExportExcel()
        {
            Get("Modules/Editions/WebUI/ExportOption.aspx");
            Post(new Dictionary<string, string> { { Name("RbtExportType"), "EXCEL" }, { Name("ImgBtnValidate") + ".x", "1" }, { Name("ImgBtnValidate") + ".y", "1" } });
            return Regex.Match(Html, "window.open \\(\"/[^/]+/(Upload/Temp/[^\"]*\\.xls) \"").Groups[1].Value;
        }

        /// <summary>Fetches a file that the site wrote, by its path from the site's root.</summary>
        public string GetFile(string path)
        {
            return Get(Uri.EscapeDataString(path).Replace("%2F", "/"));
        }

        public static object Scalar(string sql, params (string, object)[] args)
        {
            using (var c = new MySqlConnection(Db))
            {
                c.Open();
                var cmd = new MySqlCommand(sql, c);
                foreach (var a in args) cmd.Parameters.AddWithValue(a.Item1, a.Item2);
                return cmd.ExecuteScalar();
            }
        }

        /// <summary>Creates a signed-in-able user of a new profile (both named after the user)
        /// with the given authorisation on every treatment of each module ("01" -> "UPDATE").</summary>
        public static string CreateUser(string password, params (string module, string authorization)[] rights)
        {
            var user = "t" + Guid.NewGuid().ToString("N").Substring(0, 10);
            Scalar("insert into Membership_Users (UserName, PasswordSalt, PasswordHash, IsApproved, CreationDate) values (@u, 's', sha2(concat('s', @p), 256), 1, now())", ("@u", user), ("@p", password));
            Scalar("insert into BELVONIA_Users (UserName, InterveningKey, LanguageCode, ThemeCode, ProfileCode, LastTreatmentCode, IsConnected, IsActif, AccesCode) values (@u, '1', 'FR', 'BLUE', @u, '', 0, '1', '1')", ("@u", user));
            foreach (var r in rights)
                Scalar("insert into BELVONIA_TreatmentAuthorizations (ProfileCode, ModuleCode, TreatmentCode, AuthorizationCode) select distinct @u, ModuleCode, TreatmentCode, @a from Privetec_Treatments where ModuleCode = @m", ("@u", user), ("@m", r.module), ("@a", r.authorization));
            return user;
        }

        public void Dispose() { http.Dispose(); }
    }
}
