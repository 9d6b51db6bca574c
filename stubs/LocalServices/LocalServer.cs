// Stand-in for the outside services the code posts to (see Program.cs): the request handling.
// Routes go by the last segment of the path, so any base address set in the program's settings
// works: ErrMsg, StaticMsg, LicRegMsg (error-log collectors), ddzv4 (EDS), RequestVD (the EDS
// security-token service), GetNameFromURN (company register), auth (Telema) and salesinvoice
// (Obratec). Given an https port, it also answers there: TLS with LocalServices.pfx.
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Security;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace LocalServices
{
    public class LocalServer
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly object fileLock = new object();
        private readonly int port;
        private readonly TcpListener tls;

        public LocalServer(int port, string folder, int httpsPort = 0)
        {
            Folder = Path.GetFullPath(folder);
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            this.port = port;
            if (httpsPort > 0) tls = new TcpListener(IPAddress.Loopback, httpsPort);
        }

        public string Folder { get; private set; }

        public void Start()
        {
            Directory.CreateDirectory(Folder);
            listener.Start();
            new Thread(Listen) { IsBackground = true }.Start();
            if (tls == null) return;
            tls.Start();
            new Thread(ListenTls) { IsBackground = true }.Start();
        }

        public void Stop()
        {
            listener.Close();
            tls?.Stop();
        }

        /// <summary>The https port: each connection's TLS ends here, with the certificate of
        /// LocalServices.pfx (LocalServices.crt, which start.sh makes Mono trust), and what it
        /// carries goes on to the http port and back.</summary>
        private void ListenTls()
        {
            string pfx = Path.Combine(Path.GetDirectoryName(typeof(LocalServer).Assembly.Location), "LocalServices.pfx");
            var certificate = new X509Certificate2(pfx, "");
            while (true)
            {
                TcpClient client;
                try { client = tls.AcceptTcpClient(); }
                catch (Exception) { return; }
                ThreadPool.QueueUserWorkItem(_ => Relay(client, certificate));
            }
        }

        private void Relay(TcpClient client, X509Certificate certificate)
        {
            try
            {
                using (client)
                using (var ssl = new SslStream(client.GetStream()))
                using (var http = new TcpClient("127.0.0.1", port))
                {
                    ssl.AuthenticateAsServer(certificate);
                    Stream plain = http.GetStream();
                    Task.WaitAny(ssl.CopyToAsync(plain), plain.CopyToAsync(ssl));
                }
            }
            catch (Exception)
            {
            }
        }

        private void Listen()
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); }
                catch (Exception) { return; }
                ThreadPool.QueueUserWorkItem(_ => Answer(context));
            }
        }

        private void Answer(HttpListenerContext context)
        {
            Reply reply;
            try
            {
                string body;
                using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8))
                {
                    body = reader.ReadToEnd();
                }
                reply = context.Request.HttpMethod != "POST"
                    ? Json(405, new JObject { ["message"] = "Tikai POST." })
                    : Route(context.Request, body);
            }
            catch (Exception ex)
            {
                reply = Json(500, new JObject { ["message"] = ex.Message });
            }
            try
            {
                byte[] bytes = Encoding.UTF8.GetBytes(reply.Text);
                context.Response.StatusCode = reply.Status;
                context.Response.ContentType = reply.Type;
                context.Response.ContentLength64 = bytes.Length;
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
            catch (Exception)
            {
            }
        }

        private Reply Route(HttpListenerRequest request, string body)
        {
            string last = request.Url.AbsolutePath.TrimEnd('/').Split('/').Last().ToLowerInvariant();
            JObject json;
            try { json = JObject.Parse(body); }
            catch (JsonException) { return Json(400, new JObject { ["message"] = "Pieprasījums nav JSON objekts." }); }

            switch (last)
            {
                case "errmsg":
                case "staticmsg":
                case "licregmsg":
                    return ErrorLog(last, json);
                case "ddzv4":
                    return Eds(request.Headers["Authorization"], json);
                case "requestvd":
                    return Token(json);
                case "getnamefromurn":
                    return Register(json);
                case "auth":
                    return Auth(json);
                case "salesinvoice":
                    return SalesInvoices(request.Headers["X-Client-Code"], request.Headers["X-Client-Key"], json);
                default:
                    return Json(404, new JObject { ["message"] = "Nav tāda pakalpojuma: " + request.Url.AbsolutePath });
            }
        }

        /// <summary>Keeps each record in ErrorLog/ as a file of its own.</summary>
        private Reply ErrorLog(string kind, JObject record)
        {
            string name = kind + "-" + DateTime.Now.ToString("yyyyMMdd-HHmmss-fffffff") + ".json";
            Save(Path.Combine("ErrorLog", name), record.ToString());
            return Json(201, new JObject { ["Id"] = name });
        }

        /// <summary>A security token (talons) for EDS sends, made from the request (VESE, the
        /// certificate's text; MachineID, URRN and the day of Datums, so one token a day) and kept
        /// in Tokens/ with the request less its certificate. The reply is the token alone, which
        /// the caller puts into its bearer.</summary>
        private Reply Token(JObject request)
        {
            string day = ((DateTime?)request["Datums"])?.ToString("yyyy-MM-dd");
            string token = Hash(string.Join("|", (string)request["VESE"], (string)request["MachineID"], (string)request["URRN"], day));
            request.Remove("VESE");
            Save(Path.Combine("Tokens", token + ".json"), request.ToString());
            return new Reply { Status = 200, Text = token, Type = "text/plain; charset=utf-8" };
        }

        /// <summary>A DDZ v4 report: refused unless the bearer ends with a token this replacement
        /// issued (RequestVD's after the certificate name and a colon, or Telema's alone) (401),
        /// without the fields the report must have (400) or when the same token already sent one
        /// for the period (409); otherwise kept in Eds/ under the token and the period and given
        /// a document number (201).</summary>
        private Reply Eds(string authorization, JObject report)
        {
            string token = (authorization ?? "").Split(' ', ':').Last();
            if (token == "" || !token.All(Uri.IsHexDigit) || !File.Exists(Path.Combine(Folder, "Tokens", token + ".json")))
                return Json(401, new JObject { ["message"] = "Lietotājs nav autentificēts." });
            string[] missing = new[] { "ParskGads", "Epasts", "Talrunis" }
                .Where(f => report[f] == null || report[f].Type == JTokenType.Null).ToArray();
            if (missing.Length > 0)
                return Json(400, new JObject { ["message"] = "Trūkst lauku: " + string.Join(", ", missing) });
            if (report["ParskGads"].Type != JTokenType.Integer || ((string)report["Talrunis"]).Length > 20)
                return Json(400, new JObject { ["message"] = "Nederīgs ParskGads vai Talrunis." });

            string file = Path.Combine("Eds", token + "-" + report["ParskGads"] + report["ParskMen"] + ".json");
            lock (fileLock)
            {
                if (File.Exists(Path.Combine(Folder, file)))
                    return Json(409, new JObject { ["message"] = "Dokuments par šo periodu jau ir iesniegts." });
                Save(file, report.ToString());
                int number = Directory.GetFiles(Path.Combine(Folder, "Eds")).Length;
                return Json(201, new JObject { ["DokumentaId"] = number, ["ParskGads"] = report["ParskGads"], ["ParskMen"] = report["ParskMen"] });
            }
        }

        /// <summary>The company with the registration number asked for, from Register.json (an
        /// array of {Name, URNR, PVNNR, Pindex, PCity, Pstreet}).</summary>
        private Reply Register(JObject request)
        {
            string urnr = (string)request["URNR"];
            if (urnr == null || urnr.Length != 11 || !urnr.All(char.IsDigit))
                return Json(400, new JObject { ["message"] = "Reģistrācijas numurā jābūt 11 cipariem." });
            JToken company = ReadArray("Register.json").FirstOrDefault(c => (string)c["URNR"] == urnr);
            return company == null
                ? Json(404, new JObject { ["message"] = "Uzņēmums nav atrasts: " + urnr })
                : Json(200, company);
        }

        /// <summary>Gives a bearer token for a client id and secret, kept in Tokens/ as RequestVD's are.</summary>
        private Reply Auth(JObject credentials)
        {
            if (string.IsNullOrWhiteSpace((string)credentials["clientId"]) || string.IsNullOrWhiteSpace((string)credentials["clientSecret"]))
                return Json(401, new JObject { ["message"] = "Nederīgs klients vai parole.", ["session"] = null, ["statusCode"] = 401 });
            string token = Guid.NewGuid().ToString("N");
            Save(Path.Combine("Tokens", token + ".json"), new JObject { ["clientId"] = credentials["clientId"] }.ToString());
            return Json(200, new JObject
            {
                ["data"] = new JObject
                {
                    ["accessToken"] = token,
                    ["expiresIn"] = 3600,
                    ["refreshToken"] = Guid.NewGuid().ToString("N"),
                    ["statusCode"] = 200,
                    ["tokenType"] = "Bearer"
                },
                ["metadata"] = null
            });
        }

        /// <summary>The sales invoices of SalesInvoices.json (an array of invoices) updated on or
        /// after the DateTimeFilter date, as one page.</summary>
        private Reply SalesInvoices(string clientCode, string clientKey, JObject filter)
        {
            if (string.IsNullOrWhiteSpace(clientCode) || string.IsNullOrWhiteSpace(clientKey))
                return Json(401, new JObject { ["status"] = "error", ["message"] = "Nav klienta koda vai atslēgas." });
            DateTime from;
            if (!DateTime.TryParse((string)filter["DateTimeFilter"], CultureInfo.InvariantCulture, DateTimeStyles.None, out from))
                return Json(400, new JObject { ["status"] = "error", ["message"] = "Nederīgs DateTimeFilter." });

            JToken[] found = ReadArray("SalesInvoices.json")
                .Where(i => (DateTime?)i["Updated"] >= from).ToArray();
            return Json(200, new JObject
            {
                ["status"] = "success",
                ["time"] = DateTime.Now,
                ["Salesinvoice"] = new JObject
                {
                    ["current_page"] = 1,
                    ["data"] = new JArray(found),
                    ["from"] = found.Length > 0 ? (JToken)1 : null,
                    ["to"] = found.Length > 0 ? (JToken)found.Length : null,
                    ["last_page"] = 1,
                    ["per_page"] = found.Length,
                    ["total"] = found.Length,
                    ["path"] = "/salesinvoice"
                }
            });
        }

        private JArray ReadArray(string name)
        {
            string path = Path.Combine(Folder, name);
            return File.Exists(path) ? JArray.Parse(File.ReadAllText(path)) : new JArray();
        }

        private void Save(string relativePath, string text)
        {
            string path = Path.Combine(Folder, relativePath);
            Directory.CreateDirectory(Path.GetDirectoryName(path));
            File.WriteAllText(path, text);
        }

        private static string Hash(string text)
        {
            using (var sha = SHA256.Create())
            {
                return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(text))).Replace("-", "");
            }
        }

        private static Reply Json(int status, JToken body)
        {
            return new Reply { Status = status, Text = body.ToString(Formatting.None) };
        }

        private class Reply
        {
            public int Status;
            public string Text;
            public string Type = "application/json; charset=utf-8";
        }
    }
}
