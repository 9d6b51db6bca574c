/*
 * Pair of strings, Key and Value, tagged with an int GlobalID, set by one constructor and writable
 * afterward.
 */
namespace Zalktis_C.Models.Zalktis
{
    public class Atslega
    {
        public int GlobalID { get; set; }
        public string Key { get; set; }
        public string Value { get; set; }


        public Atslega(int GlobalID_, string Key_, string Value_)
        {
            GlobalID = GlobalID_;
            Key = Key_;
            Value = Value_;
        }
    }
}
