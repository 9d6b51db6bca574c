using Newtonsoft.Json;
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.CodeDom.Compiler;

namespace Zalktis_C.cls_Zalktis_VID_Eds
{
    public class DDZv4DataModels
    {
        [GeneratedCode("NJsonSchema", "13.16.1.0 (NJsonSchema v10.7.2.0 (Newtonsoft.Json v11.0.0.0))")]
        public class DDZv4Model
        {
            [JsonProperty("NeveiktKontroles", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public bool? NeveiktKontroles { get; set; }

            [JsonProperty("ParskGads", Required = Required.Always)]
            public int ParskGads { get; set; }

            [JsonProperty("ParskMen", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public string ParskMen { get; set; }

            [JsonProperty("Epasts", Required = Required.Always)]
            [Required(AllowEmptyStrings = true)]
            public string Epasts { get; set; }

            [JsonProperty("Talrunis", Required = Required.Always)]
            [StringLength(20)]
            [Required(AllowEmptyStrings = true)]
            public string Talrunis { get; set; }

            [JsonProperty("Sagatavotajs", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public string Sagatavotajs { get; set; }

            [JsonProperty("IzmaksasDatums", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            [Range(1, 31)]
            public int? IzmaksasDatums { get; set; }

            [JsonProperty("Tabula1", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula1 { get; set; }

            [JsonProperty("Tabula2", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula2 { get; set; }

            [JsonProperty("Tabula3", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula3 { get; set; }

            [JsonProperty("Tabula4", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula4 { get; set; }

            [JsonProperty("Tabula5", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula5 { get; set; }

            [JsonProperty("Tabula6", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula6 { get; set; }

            [JsonProperty("Tabula7", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula7 { get; set; }

            [JsonProperty("Tabula8", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula8 { get; set; }

            [JsonProperty("Tabula9", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula9 { get; set; }

            [JsonProperty("Tabula10", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula10 { get; set; }

            [JsonProperty("Tabula11", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula11 { get; set; }

            [JsonProperty("Tabula12", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula12 { get; set; }

            [JsonProperty("Tabula13", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula13 { get; set; }

            [JsonProperty("Tabula14", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula14 { get; set; }

            [JsonProperty("Tabula16", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<R15> Tabula16 { get; set; }

            [JsonProperty("Pielikumi", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public ICollection<Pielikums16> Pielikumi { get; set; }

            [JsonProperty("Ienakumi", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? Ienakumi { get; set; }

            [JsonProperty("Iemaksas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? Iemaksas { get; set; }

            [JsonProperty("PrecizetieIenakumi", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PrecizetieIenakumi { get; set; }

            [JsonProperty("PrecizetasIemaksas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PrecizetasIemaksas { get; set; }

            [JsonProperty("IeturetaisNodoklis", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? IeturetaisNodoklis { get; set; }

            [JsonProperty("RiskaNodeva", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? RiskaNodeva { get; set; }

            [JsonProperty("PensijuIemaksas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PensijuIemaksas { get; set; }

            [JsonProperty("SolidaritatesNodoklis", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? SolidaritatesNodoklis { get; set; }

            [JsonProperty("PrecizetasPensijuIemaksas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PrecizetasPensijuIemaksas { get; set; }

            [JsonProperty("PrecizetaisSolidaritatesNodoklis", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PrecizetaisSolidaritatesNodoklis { get; set; }

            [JsonProperty("Id", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public long? Id { get; set; }

            [JsonProperty("UID", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public string UID { get; set; }

            [JsonProperty("NmrKods", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            [StringLength(11)]
            public string NmrKods { get; set; }

            [JsonProperty("Precizejums", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public bool? Precizejums { get; set; }

            [JsonProperty("PrecizejamaisDokuments", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public long? PrecizejamaisDokuments { get; set; }

            [JsonProperty("PrecizejumaPamatojums", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public string PrecizejumaPamatojums { get; set; }

        }

        [GeneratedCode("NJsonSchema", "13.16.1.0 (NJsonSchema v10.7.2.0 (Newtonsoft.Json v11.0.0.0))")]
        public class R15
        {
            [JsonProperty("PersonasKods", Required = Required.Always)]
            [StringLength(11)]
            [Required(AllowEmptyStrings = true)]
            public string PersonasKods { get; set; }

            [JsonProperty("VardsUzvards", Required = Required.Always)]
            [Required(AllowEmptyStrings = true)]
            public string VardsUzvards { get; set; }

            [JsonProperty("Statuss", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public string Statuss { get; set; }

            [JsonProperty("Ienakumi", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? Ienakumi { get; set; }

            [JsonProperty("Iemaksas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? Iemaksas { get; set; }

            [JsonProperty("PrecizetieIenakumi", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PrecizetieIenakumi { get; set; }

            [JsonProperty("PrecizetasIemaksas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PrecizetasIemaksas { get; set; }

            [JsonProperty("IeturetaisNodoklis", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? IeturetaisNodoklis { get; set; }

            [JsonProperty("DarbaVeids", Required = Required.Always)]
            [Required(AllowEmptyStrings = true)]
            public string DarbaVeids { get; set; }

            [JsonProperty("RiskaNodevasPazime", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public bool? RiskaNodevasPazime { get; set; }

            [JsonProperty("RiskaNodeva", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? RiskaNodeva { get; set; }

            [JsonProperty("IemaksuDatums", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public string IemaksuDatums { get; set; }

            [JsonProperty("Stundas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            [Range(0, 600)]
            public int? Stundas { get; set; }

            [JsonProperty("PensijuIemaksas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PensijuIemaksas { get; set; }

            [JsonProperty("SolidaritatesNodoklis", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? SolidaritatesNodoklis { get; set; }

            [JsonProperty("PrecizetasPensijuIemaksas", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PrecizetasPensijuIemaksas { get; set; }

            [JsonProperty("PrecizetaisSolidaritatesNodoklis", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public double? PrecizetaisSolidaritatesNodoklis { get; set; }

        }

        [GeneratedCode("NJsonSchema", "13.16.1.0 (NJsonSchema v10.7.2.0 (Newtonsoft.Json v11.0.0.0))")]
        public class Pielikums16
        {
            [JsonProperty("Fails", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public FileData Fails { get; set; }

            [JsonProperty("Komentars", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            [StringLength(200)]
            public string Komentars { get; set; }

        }

        [GeneratedCode("NJsonSchema", "13.16.1.0 (NJsonSchema v10.7.2.0 (Newtonsoft.Json v11.0.0.0))")]
        public class FileData
        {
            [JsonProperty("UID", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public string UID { get; set; }

            [JsonProperty("Nosaukums", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            [StringLength(200)]
            public string Nosaukums { get; set; }

            [JsonProperty("Saturs", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public byte[] Saturs { get; set; }

            [JsonProperty("Hash", Required = Required.Default, NullValueHandling = NullValueHandling.Ignore)]
            public string Hash { get; set; }

        }
    }
}
