/*
 * Sends JSON POST requests with HttpClient and blocks on each until the response arrives. PostAuth
 * serializes an AuthDataModels object, posts it to the given URL and logs the status code to a
 * file; it returns the code and body joined by a semicolon and lets exceptions reach the caller.
 * PostDDZv4 posts an already-built JSON string to the configured EDS endpoint with the caller's
 * Authorization value. It packs the status, response summary and body into an
 * AuthAnswerDataModels, using -1 when anything throws.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Text;
using System.Text.Json;
using Zalktis_C.Models.telema;
using Zalktis_C.Models.videds;
using AuthDataModels = Zalktis_C.Models.telema.AuthDataModels;

namespace Zalktis_C
{
    public static class Class_Telema_Api
    {
        public static string PostAuth(AuthDataModels data, string UrlString)
        {
            using (HttpClient httpClient = new HttpClient())
            {
                using (HttpRequestMessage request = new HttpRequestMessage())
                {
                    string json = JsonSerializer.Serialize(data);
                    StringContent stringContent = new StringContent(json, Encoding.UTF8, "application/json");
                    // Replacing the content type drops the charset parameter that the
                    // StringContent constructor added, so the header sent is plain
                    // application/json.
                    stringContent.Headers.ContentType = MediaTypeHeaderValue.Parse("application/json");
                    request.Headers.Add("Accept", "application/json");
                    request.Content = stringContent;
                    request.Method = new HttpMethod("POST");
                    // MediaTypeWithQualityHeaderValue defines the media type that is accepted by client.
                    request.Headers.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                    // This client has no BaseAddress, so UrlString must be absolute for SendAsync
                    // to accept it.
                    request.RequestUri = new Uri(UrlString, UriKind.RelativeOrAbsolute);

                    // ResponseHeadersRead returns as soon as the headers arrive. The body is read
                    // later, so that read must happen before this response is disposed.
                    using (HttpResponseMessage httpResponseMsg = httpClient.SendAsync(request, HttpCompletionOption.ResponseHeadersRead).Result)
                    {
                        var headersDictionary = httpResponseMsg.Headers.ToDictionary(h => h.Key, h => h.Value);
                        if (httpResponseMsg.Content != null && httpResponseMsg.Content.Headers != null)
                        {
                            foreach (KeyValuePair<string, IEnumerable<string>> header in httpResponseMsg.Content.Headers)
                            {
                                headersDictionary[header.Key] = header.Value;
                            }
                        }
                        int ErrCode = (int)httpResponseMsg.StatusCode;
                        // WriteAllText replaces the file on each call, so the file holds only the
                        // latest status code. A missing directory throws here, before anything is
                        // returned.
                        System.IO.File.WriteAllText("C:/Datubaze/Log/WriteLines.txt", ErrCode.ToString() + System.Environment.NewLine);
                        // For example, status 401 with body {"error":"x"} yields
                        // 401;{"error":"x"}. Non-success codes come back this way and are not
                        // thrown.
                        return ErrCode.ToString() + ";" + httpResponseMsg.Content.ReadAsStringAsync().Result;
                    }
                }
            }
        }

        public static AuthAnswerDataModels PostDDZv4(string jsons, string Talons)
        {
            AuthAnswerDataModels authAnswerDataModel = new AuthAnswerDataModels();
            try
            {
                // A trailing slash is trimmed from the configured or default base, so appending
                // /api/doc/ddzv4 never produces a double slash.
                string edsUrl = (System.Configuration.ConfigurationManager.AppSettings["VidEdsUrl"] ?? "https://eds.vid.gov.lv").TrimEnd('/');
                using (HttpClient httpClient = new HttpClient())
                {
                    using (HttpRequestMessage request = new HttpRequestMessage())
                    {
                        StringContent stringContent = new StringContent(jsons, Encoding.UTF8, "application/json");
                        stringContent.Headers.ContentType = MediaTypeHeaderValue.Parse("application/json");
                        request.Content = stringContent;
                        request.Method = new HttpMethod("POST");                       
                        request.RequestUri = new Uri(edsUrl + "/api/doc/ddzv4", UriKind.RelativeOrAbsolute);

                        // The request URI is already absolute, so this base address does not
                        // change where the request goes.
                        httpClient.BaseAddress = new Uri(edsUrl);
                        httpClient.DefaultRequestHeaders.Accept.Clear();
                        httpClient.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                        httpClient.DefaultRequestHeaders.TryAddWithoutValidation("Content-Type", "application/json; charset=utf-8");
                        // Talons is sent unchanged as the whole Authorization header value.
                        httpClient.DefaultRequestHeaders.Add("Authorization", Talons);
                        using (HttpResponseMessage httpResponseMsg = httpClient.SendAsync(request, HttpCompletionOption.ResponseHeadersRead).Result)
                        {
                            // Any HTTP status, including errors, is returned here with its code,
                            // the response's ToString summary and the body text. Only an exception
                            // leads to the -1 result below.
                            authAnswerDataModel.StatusaKods = (int)httpResponseMsg.StatusCode;
                            authAnswerDataModel.StatusaZina = httpResponseMsg.ToString();
                            authAnswerDataModel.Talons = httpResponseMsg.Content.ReadAsStringAsync().Result;
                            return authAnswerDataModel;
                        }
                    }
                }
            }
            catch (Exception er)
            {
                ErrRegister.ErrorReg(er);
            }
            authAnswerDataModel.StatusaKods = -1;
            authAnswerDataModel.StatusaZina = "";
            authAnswerDataModel.Talons = "";
            return authAnswerDataModel;

        }
    }
}
