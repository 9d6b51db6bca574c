/*
 * Defines JSON shapes: AuthDataModels holds a client id and secret, Root wraps token fields under
 * a data key, and ExceptionRoot holds a flat message, session and statusCode.
 */
using Newtonsoft.Json;
using System.ComponentModel.DataAnnotations;

namespace Zalktis_C.Models.telema
{
    public class AuthDataModels
    {
        public AuthDataModels()
        {

        }
        /// <summary>
        /// Newtonsoft throws if clientId is missing or null when reading, or null when writing. The
        /// validation attribute still accepts an empty string, and values over 120 characters fail
        /// validation.
        /// </summary>
        [StringLength(120)]
        [JsonProperty("clientId", Required = Required.Always)]
        [Required(AllowEmptyStrings = true)]
        public string clientId { get; set; }
        [Required(AllowEmptyStrings = true)]
        [JsonProperty("clientSecret", Required = Required.Always)]
        [StringLength(120)]
        public string clientSecret { get; set; }

    }

    public class Root
    {
        public Root()
        {
        }

        public AuthData data { get; set; }
        /// <summary>
        /// Because it is typed as object, Newtonsoft fills it with whatever JSON token appears
        /// there, such as a JObject.
        /// </summary>
        public object metadata { get; set; }
    }


    public class AuthData
    {
        public AuthData()
        {
        }
        public string accessToken { get; set; }
        public int expiresIn { get; set; }
        public string refreshToken { get; set; }
        public int statusCode { get; set; }
        public string tokenType { get; set; }

    }


    public class ExceptionRoot
    {
        public ExceptionRoot()
        {
        }
        public string message { get; set; }
        public string session { get; set; }
        public int statusCode { get; set; }
    }

}
