/*
 * Plain classes that Newtonsoft.Json fills from the registry lookup reply in
 * VirsgramataApi.GetURData. UR_DataModel holds a list of Data records and one Request_Response
 * block, and each Data record may hold a list of Caurlaides. Every value is kept as a string,
 * including counts, dates and status codes, so callers must parse them before comparing or doing
 * arithmetic.
 */
using System.Collections.Generic;

namespace Zalktis_C.Models.Virsgramata
{
    public class UR_DataModel
    {
        /// <summary>
        /// Stays null when the reply has no data field or GetURData fell back to an empty model, so
        /// check before iterating.
        /// </summary>
        public List<Data> data { get; set; }
        public Request_Response request { get; set; }
    }
    public class Caurlaides
    {
        public string attrs { get; set; }
        public string fiksacija { get; set; }
        public string id { get; set; }
        public string id_sakums { get; set; }
        public string reizeViens { get; set; }
    }

    public class Data
    {
        public string g_ENOTNAME { get; set; }
        /// <summary>
        /// Null when the record carries no such list.
        /// </summary>
        public List<Caurlaides> l_caurlaides { get; set; }
        public string urn { get; set; }
        public string v_EMAIL { get; set; }
        public string v_ENOTNAME { get; set; }
        public string v_FACSIM { get; set; }
        public string v_FAX { get; set; }
        public string v_KODS { get; set; }
        public string v_NUMURS { get; set; }
        public string v_PLWWWADR { get; set; }
        public string v_SUKODS { get; set; }
        public string v_US_NOS { get; set; }
        public string v_WWWADR { get; set; }
        public string v_WWWADR2 { get; set; }
        public string v_WWWADR3 { get; set; }
        public string v_em_tips { get; set; }
        public string v_id { get; set; }
        public string v_neauthseek { get; set; }
        public string v_paplink { get; set; }
        public string v_rekstatus { get; set; }
        public string v_rekstatuss { get; set; }
        public string v_tips { get; set; }
        public string wwwip { get; set; }
        public string wwwipplwww { get; set; }
    }


    public class Request_Response
    {
        public string avota_nosaukums { get; set; }
        public string baze_vn { get; set; }
        public string darba_laiks { get; set; }
        /// <summary>
        /// Text, not a number; parse it first, for example with int.TryParse.
        /// </summary>
        public string datu_kopejais_skaits { get; set; }
        public string ienakuma_datums { get; set; }
        public string ip { get; set; }
        public string licence_caurlaidibas_skaits { get; set; }
        public string licence_derigiba { get; set; }
        public string licence_id { get; set; }
        public string licence_limita_tips { get; set; }
        public string licence_numurs { get; set; }
        public string licence_valid { get; set; }
        public string mape { get; set; }
        public string pieprasijuma_id { get; set; }
        public string response_array { get; set; }
        public string status { get; set; }
        public string status_koda_nosaukums { get; set; }
        /// <summary>
        /// A string, so compare it as text or parse it; "200" and 200 are not equal here.
        /// </summary>
        public string status_kods { get; set; }
        public string urn { get; set; }
        public string vards_uzvards { get; set; }
    }
}
