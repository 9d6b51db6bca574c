/*
 * Posts a sales-invoice search to a REST service and returns the reply as a DataSet. The
 * constructor builds one RestClient whose default headers go with every request.
 * SearchSalesInvoices sends a JSON filter, turns the JSON reply into XML under a RootObject
 * element, loads that XML into a DataSet and saves it to a fixed log file. On any exception it
 * passes the error to ErrRegister.ErrorReg and returns null, so callers must check for null.
 */
using Newtonsoft.Json;
using RestSharp;
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Xml;

namespace ObdeNia
{
    public class ObratecClient
    {
        private RestClient client;
        private JsonSerializerSettings jsonSerializerSettings;

        public ObratecClient(string baseURL, string clientCode, string clientKey)
        {
            // Ignoring nulls leaves a null DateTimeFilter out of the request body rather than
            // sending it as null.
            this.jsonSerializerSettings = new JsonSerializerSettings
            {
                NullValueHandling = NullValueHandling.Ignore
            };

            this.client = new RestClient(baseURL);

            var headers = new Dictionary<string, string>
        {
            { "X-Client-Code", clientCode },
            { "X-Client-Key", clientKey },
            { "Content-Type", "application/json" }
        };

            this.client.AddDefaultHeaders(headers);
        }

        public DataSet SearchSalesInvoices(string DateTimeFilter, bool IsOpen)
        {
            try
            {
                var request = new RestRequest("salesinvoice", Method.Post);

                // Serialize the filter object
                string jsonRequestBody = JsonConvert.SerializeObject(new
                {
                    DateTimeFilter = DateTimeFilter,
                    OnlyShipmentAndEntryDate = (IsOpen == true ? 1 : 0)

                }, Newtonsoft.Json.Formatting.Indented, jsonSerializerSettings);

                // Directly pass the JSON string as the argument
                request.AddParameter("application/json", jsonRequestBody, ParameterType.RequestBody);

                var response = client.Execute(request).Content;

                DataSet ds = new DataSet();

                // The reply can have several top-level properties and XML needs a single root, so
                // they are wrapped in a RootObject element.
                XmlDocument xmls = JsonConvert.DeserializeXmlNode(response, "RootObject");

                ds.ReadXml(new XmlNodeReader(xmls));

                if (!Directory.Exists(@"c:/datubaze/log"))
                {
                    Directory.CreateDirectory(@"c:/datubaze/log");
                }
                // Overwritten on each successful call, so only the latest reply is kept.
                xmls.Save(@"c:/datubaze/log/lastresico.xml");

                return ds;
            }
            catch (Exception ex)
            {
                Zalktis_C.ErrRegister.ErrorReg(ex);
                return null;
            }
        }
    }
}
