using System.ComponentModel.DataAnnotations;
using Newtonsoft.Json;

namespace Zalktis_C.Models.videds
{
    //Lietotāja Autorizācijas pieprasījums
    public class AuthDataModels
    {
        /// <summary>
        /// Lietotājvārds
        /// </summary>
        [Required(AllowEmptyStrings = true)]
        [StringLength(120)]
        [JsonProperty("Lietotajs", Required = Required.Always)]
        public string Lietotajs { get; set; }

        /// <summary>
        /// Lietotāja parole
        /// </summary>
        [Required(AllowEmptyStrings = true)]
        [JsonProperty("Parole", Required = Required.Always)]
        public string Parole { get; set; }

        /// <summary>
        /// Autorizācijas atslēga
        /// </summary>
        [JsonProperty("ApiAtslega", Required = Required.Always)]
        [Required(AllowEmptyStrings = true)]
        public string ApiAtslega { get; set; }

    }

    //Atbilde uz Lietotāja Autorizācijas pieprasījumu
    public class AuthAnswerDataModels
    {
        /// <summary>
        /// Statusa kods
        /// </summary>
        [JsonProperty("StatusaKods", Required = Required.Always)]
        public int StatusaKods { get; set; }

        /// <summary>
        /// Statusa paskaidrojums
        /// </summary>
        [StringLength(250)]
        [JsonProperty("StatusaZina", Required = Required.Always)]
        [Required(AllowEmptyStrings = true)]
        public string StatusaZina { get; set; }

        /// <summary>
        /// Autorizācijas talons
        /// </summary>
        [StringLength(240)]
        [JsonProperty("Talons", Required = Required.Always)]
        [Required(AllowEmptyStrings = true)]
        public string Talons { get; set; }

    }
}
