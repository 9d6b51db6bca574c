/*
 * Sends a JSON document to a remote document API with a bearer token. It packs the HTTP status,
 * the response description and the body into an AuthAnswerDataModels.
 */
using System;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Text;
using Zalktis_C.Models.videds;

namespace Zalktis_C
{
    public static class Class_VID_EDS
    {
        /// <summary>
        /// A response with any status code, including errors, is returned as received, and Talons
        /// carries the response body. Only an exception, after logging, gives StatusaKods −1 with
        /// empty strings.
        /// </summary>
        public static AuthAnswerDataModels PostDDZv4version1(string jsons, string Talons)
        {
            AuthAnswerDataModels Atbilde = new AuthAnswerDataModels();
            try
            {
                System.Net.ServicePointManager.SecurityProtocol =
 System.Net.SecurityProtocolType.SystemDefault;

                // The base address comes from the VidEdsUrl app setting, falling back to a
                // built-in address; trimming the trailing slash keeps the joined path to a single
                // slash.
                string edsUrl = (System.Configuration.ConfigurationManager.AppSettings["VidEdsUrl"] ?? "https://eds.vid.gov.lv").TrimEnd('/');
                using (HttpClient httpclient = new HttpClient())
                {
                    using (var httpRequest = new HttpRequestMessage())
                    {
                        var requestcontent = new StringContent(jsons, Encoding.UTF8, "application/json");
                        requestcontent.Headers.ContentType = MediaTypeHeaderValue.Parse("application/json");
                        
                        httpRequest.Content = requestcontent;

                        httpRequest.Method = new HttpMethod("POST");
                        httpRequest.RequestUri = new Uri(edsUrl + "/api/doc/ddzv4", UriKind.RelativeOrAbsolute);
                        httpclient.BaseAddress = new Uri(edsUrl);

                        httpclient.DefaultRequestHeaders.Accept.Clear();
                        httpclient.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                        httpclient.DefaultRequestHeaders.TryAddWithoutValidation("Content-Type", "application/json; charset=utf-8");

                        // The token goes into this client's default headers, and a new client is
                        // created per call, so nothing carries over between calls.
                        httpclient.DefaultRequestHeaders.Add("Authorization", "Bearer " + Talons);
                        
                        // ResponseHeadersRead returns once headers arrive; ReadAsStringAsync then
                        // reads the whole body before the response is disposed.
                        using (HttpResponseMessage resp = httpclient.SendAsync(httpRequest, HttpCompletionOption.ResponseHeadersRead).Result)
                        {
                            Atbilde.StatusaKods = (int)resp.StatusCode;
                            Atbilde.StatusaZina = resp.ToString();
                            Atbilde.Talons = resp.Content.ReadAsStringAsync().Result;

                            return Atbilde;
                        }
                        
                    }

                }

            }
            catch (Exception ex)
            {
                ErrRegister.ErrorReg(ex);
            }

            Atbilde.StatusaKods = -1;
            Atbilde.StatusaZina = "";
            Atbilde.Talons = "";

            return Atbilde;
        }
    }
}
