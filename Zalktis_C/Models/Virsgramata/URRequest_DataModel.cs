namespace Zalktis_C.Models.Virsgramata
{
    /// <summary>
    /// Request sent when loading a firm's details by registration number, carrying app, machine and
    /// licence data alongside. Every field is a plain string with no validation attributes, so
    /// empty or null values pass through unchecked.
    /// </summary>
    public class URRequest_DataModel
    {

        /// <summary>
        /// Programmas info.
        /// </summary>
        public string AppVersion { get; set; }

        /// <summary>
        /// Datora identifikators
        /// </summary>
        public string MachineID { get; set; }

        /// <summary>
        /// Licences informācija 1 
        /// </summary>
        public string LicInfo1 { get; set; }
        /// <summary>
        /// Licences informācija 2
        /// </summary>
        public string LicInfo2 { get; set; }
        /// <summary>
        /// Licences informācija 3
        /// </summary>
        public string licInfo3 { get; set; }

        /// <summary>
        /// URNR no kura tiek ielādēta informācija
        /// </summary>
        public string URNR { get; set; }
    }
}
