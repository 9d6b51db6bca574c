/*
 * Holds the values that VirsgramataApi.GetURData serializes as the JSON request body.
 */
namespace Zalktis_C.Models.Virsgramata
{
    public class URRequest_DataModel
    {
        public string Auth_Key { get; set; }
        public string User_Login { get; set; }
        public string User_Pass { get; set; }

        public string AuteksT_URN { get; set; }

    }
}
