/*
 * Posts a URRequest_DataModel as JSON to the registry lookup endpoint and turns the reply into a
 * UR_DataModel. The URL comes from the RegistryLookupUrl app setting, with a built-in default, and
 * the call blocks on .Result. A non-success status or any exception returns an empty model whose
 * fields are null, and exceptions are logged through Logs.
 */
using Newtonsoft.Json;
using System;
using System.Net.Http;
using System.Text;
using Zalktis_C.Models.Virsgramata;

namespace Zalktis_C.Virsgramata
{
    public class VirsgramataApi
    {
        public static UR_DataModel GetURData(URRequest_DataModel URrequest)
        {
            UR_DataModel urData = new UR_DataModel();

            try
            {
                string apiUrl = System.Configuration.ConfigurationManager.AppSettings["RegistryLookupUrl"] ?? "https://registry-lookup.example/api/v1/GetNameFromURN/";
                using var client = new System.Net.Http.HttpClient();
                // The request is written with System.Text.Json but the reply is read with
                // Newtonsoft.Json.
                using var httpContent = new
             System.Net.Http.StringContent(System.Text.Json.JsonSerializer
                .Serialize(URrequest), Encoding.UTF8, "application/json");
                using var response = client.PostAsync(apiUrl, httpContent).Result;

                if (response.IsSuccessStatusCode)
                {
                    // Uzrakstam klasi
                    urData = JsonConvert.DeserializeObject<UR_DataModel>(response.Content.ReadAsStringAsync().Result);
                }
            }
            catch (Exception e)
            {
                Logs.WriterExceptionLogRecord(e, "", Logs.Channels.FileDbPaz);

            }
            return urData;
        }
    }
}
