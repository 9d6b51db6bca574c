/*
 * Tests the clients for the VID EDS, Telema, register, Obratec and error-log services against the
 * local stub, inside the fixture's domain. Data the stub serves is written as JSON files into
 * DataFolder before the job runs. Results come back through Put and services.Get. Clients that
 * write their own log files run through InTestFolder, which moves the working directory into the
 * test folder for the duration of the job and then restores it.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using ObdeNia;
using Xunit;
using Zalktis_C.cls_Zalktis_VID_Eds;
using Zalktis_C.Models.telema;
using Zalktis_C.Models.Virsgramata;
using Zalktis_C.Virsgramata;

namespace Zalktis_C.Tests
{
    /// <summary>Each client against stubs/LocalServices, in the domain whose settings point at
    /// it (see LocalServicesDomain).</summary>
    public class ServiceClientTests : IClassFixture<LocalServicesDomain>
    {
        private readonly LocalServicesDomain services;

        public ServiceClientTests(LocalServicesDomain services)
        {
            this.services = services;
        }

        private static void Put(string key, object value) => AppDomain.CurrentDomain.SetData(key, value);
        /// <summary>
        /// "Url" is set as domain data by LocalServicesDomain, so it resolves only inside
        /// services.Run.
        /// </summary>
        private static string Url => (string)AppDomain.CurrentDomain.GetData("Url");

        /// <summary>
        /// Builds a one-person report for the given month and returns it as indented JSON. Each
        /// test uses its own month, so no test collides with another's submission for the same
        /// period.
        /// </summary>
        private static string DdzJson(string month)
        {
            var report = new DDZv4DataModels.DDZv4Model
            {
                ParskGads = 2025,
                ParskMen = month,
                Epasts = "gramatvede@example.lv",
                Talrunis = "20000000",
                Tabula1 = new List<DDZv4DataModels.R15> { new DDZv4DataModels.R15 { PersonasKods = "01019010000", VardsUzvards = "Jānis Bērziņš", DarbaVeids = "DN", Ienakumi = 1000 } }
            };
            return JsonConvert.SerializeObject(report, Formatting.Indented);
        }

        /// <summary>Runs a job with the working folder in the test folder, where the clients'
        /// own log files (relative "C:/Datubaze/Log/..." and Obratec's "C:/datubaze/log/..." paths
        /// here, as the file system tells the cases apart) land.</summary>
        private static void InTestFolder(Action job)
        {
            string before = Environment.CurrentDirectory;
            Environment.CurrentDirectory = (string)AppDomain.CurrentDomain.GetData("Folder");
            Directory.CreateDirectory("C:/Datubaze/Log");
            Directory.CreateDirectory("C:/datubaze/log");
            // The working directory is restored in finally, even when the job throws.
            try { job(); }
            finally { Environment.CurrentDirectory = before; }
        }

        [Fact]
        public void VidEds_TakesTheReportOncePerPeriod()
        {
            services.Run(() =>
            {
                // The stub first issues a ticket, and the client then passes it as the credential
                // in the form "certificate:ticket".
                string talons = new System.Net.WebClient().UploadString(Url + "/api/v2/Bribezo/RequestVD", "{\"VESE\":\"sertifikats\",\"URRN\":\"40003000001\",\"Datums\":\"2025-03-31T10:00:00\"}");
                var first = Class_VID_EDS.PostDDZv4version1(DdzJson("03"), "sertifikats:" + talons);
                // The same report for the same period, submitted twice, is expected to be taken
                // once: 201 the first time and 409 the second.
                var again = Class_VID_EDS.PostDDZv4version1(DdzJson("03"), "sertifikats:" + talons);
                JObject answer = JObject.Parse(first.Talons);
                // The ticket of the first answer is JSON that echoes the period and carries a
                // positive document ID.
                Put("first", first.StatusaKods + ";" + answer["ParskGads"] + "/" + answer["ParskMen"] + ";" + ((int)answer["DokumentaId"] > 0));
                Put("again", again.StatusaKods);
            });

            Assert.Equal("201;2025/03;True", services.Get("first"));
            Assert.Equal(409, services.Get("again"));
        }

        [Fact]
        public void Telema_SignsInAndSendsTheReport_AndRefusesAnEmptySecret()
        {
            services.Run(() => InTestFolder(() =>
            {
                string answer = Class_Telema_Api.PostAuth(new AuthDataModels { clientId = "zalktis", clientSecret = "slepens" }, Url + "/telema/auth");
                // PostAuth returns "status;body", so the text after the first ';' is the JSON. For
                // example, "200;{...}" gives "200;" from Substring(0, 4).
                Root root = JsonConvert.DeserializeObject<Root>(answer.Substring(answer.IndexOf(';') + 1));
                var sent = Class_Telema_Api.PostDDZv4(DdzJson("04"), root.data.accessToken);
                // An empty secret is expected to come back as "401;" with a JSON error whose
                // statusCode is also 401.
                string refused = Class_Telema_Api.PostAuth(new AuthDataModels { clientId = "zalktis", clientSecret = "" }, Url + "/telema/auth");
                ExceptionRoot error = JsonConvert.DeserializeObject<ExceptionRoot>(refused.Substring(refused.IndexOf(';') + 1));
                Put("auth", answer.Substring(0, 4) + root.data.tokenType);
                Put("sent", sent.StatusaKods);
                Put("refused", refused.Substring(0, 4) + error.statusCode);
            }));

            Assert.Equal("200;Bearer", services.Get("auth"));
            Assert.Equal(201, services.Get("sent"));
            Assert.Equal("401;401", services.Get("refused"));
        }

        [Fact]
        public void Register_GivesTheCompany_AndAnEmptyModelWhenItIsNotFound()
        {
            // The stub reads Register.json from DataFolder, so the file must be written before the
            // job runs.
            Directory.CreateDirectory(services.DataFolder);
            File.WriteAllText(Path.Combine(services.DataFolder, "Register.json"),
                "[{\"Name\":\"SIA Piemērs\",\"URNR\":\"40003000000\",\"PVNNR\":\"LV40003000000\",\"Pindex\":\"LV-1010\",\"PCity\":\"Rīga\",\"Pstreet\":\"Brīvības iela 1\"}]");

            services.Run(() =>
            {
                UR_DataModel found = VirsgramataApi.GetURData(new URRequest_DataModel { AppVersion = "2025.2.547", URNR = "40003000000" });
                UR_DataModel missing = VirsgramataApi.GetURData(new URRequest_DataModel { AppVersion = "2025.2.547", URNR = "40003999999" });
                Put("found", found.Name + "|" + found.PVNNR + "|" + found.PCity);
                // An unknown number is expected to give a model whose fields are null rather than
                // a null model.
                Put("missing", missing.Name == null && missing.URNR == null);
            });

            Assert.Equal("SIA Piemērs|LV40003000000|Rīga", services.Get("found"));
            Assert.Equal(true, services.Get("missing"));
        }

        [Fact]
        public void Obratec_ListsTheInvoicesSinceTheDate_AndRefusesAClientWithoutKey()
        {
            Directory.CreateDirectory(services.DataFolder);
            // One invoice was updated before the search date and the other after it, so only R-1
            // should be listed.
            File.WriteAllText(Path.Combine(services.DataFolder, "SalesInvoices.json"),
                "[{\"ID\":1,\"Number\":\"R-1\",\"CurrencyCode\":\"EUR\",\"Updated\":\"2025-03-02T10:00:00\",\"Customer\":{\"Code\":\"K1\",\"Name\":\"SIA Pircējs\"}}," +
                " {\"ID\":2,\"Number\":\"R-0\",\"CurrencyCode\":\"EUR\",\"Updated\":\"2024-12-30T10:00:00\",\"Customer\":{\"Code\":\"K2\",\"Name\":\"SIA Cits\"}}]");

            services.Run(() => InTestFolder(() =>
            {
                DataSet found = new ObratecClient(Url, "zalktis", "atslega").SearchSalesInvoices("2025-01-01", false);
                DataSet refused = new ObratecClient(Url, "zalktis", "").SearchSalesInvoices("2025-01-01", false);
                // The customer is nested in each invoice, so the DataSet holds it as a child table
                // reached through the Customer relation.
                Put("found", string.Join(",", found.Tables["data"].Rows.Cast<DataRow>().Select(r => r["Number"] + "/" + r.GetChildRows(found.Relations.Cast<DataRelation>().First(x => x.ChildTable.TableName == "Customer"))[0]["Name"])));
                // A client without a key gets a RootObject row with status "error" and no data
                // table.
                Put("refused", refused.Tables["RootObject"].Rows[0]["status"] + ";" + refused.Tables.Contains("data"));
            }));

            Assert.Equal("R-1/SIA Pircējs", services.Get("found"));
            Assert.Equal("error;False", services.Get("refused"));
        }

        [Fact]
        public void ErrRegister_PostsTheErrorToTheLogService()
        {
            services.Run(() => Put("logged", ErrRegister.ErrorReg(new InvalidOperationException("Pārbaudes kļūda"))));

            // ErrorReg returns true once the post succeeds, but the stub's file may appear later.
            Assert.Equal(true, services.Get("logged"));
            string folder = Path.Combine(services.DataFolder, "ErrorLog");
            JObject record = null;
            // The loop polls every 100 ms for up to about 10 seconds, until a record with the
            // test's message appears in the ErrorLog folder.
            for (int i = 0; i < 100 && record == null; i++)
            {
                Thread.Sleep(100);
                record = Directory.Exists(folder)
                    ? Directory.GetFiles(folder).Select(f => JObject.Parse(File.ReadAllText(f))).FirstOrDefault(r => (string)r["ExMessage"] == "Pārbaudes kļūda")
                    : null;
            }
            Assert.NotNull(record);
            Assert.Equal(Environment.MachineName, (string)record["MachineName"]);
        }
    }
}
