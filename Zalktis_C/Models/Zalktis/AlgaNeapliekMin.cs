/*
 * Mutable record pairing a PersonalID and two DateTime values with a decimal amount,
 * AlgaNeapliekMinimums.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class AlgaNeapliekMin
    {
        public int AlgaNeapliekMinID { get; set; }
        public int PersonalID { get; set; }
        public DateTime DatumsNo { get; set; }
        public DateTime DatumsLidz { get; set; }
        public decimal AlgaNeapliekMinimums { get; set; }


        /// <summary>
        /// This is the only constructor, so no parameterless instance can be made; values are
        /// stored unchecked, including negative amounts or a DatumsLidz earlier than DatumsNo.
        /// </summary>
        public AlgaNeapliekMin(int AlgaNeapliekMinID_, int PersonalID_, DateTime DatumsNo_, DateTime DatumsLidz_, decimal AlgaNeapliekMinimums_)
        {
            AlgaNeapliekMinID = AlgaNeapliekMinID_;
            PersonalID = PersonalID_;
            DatumsNo = DatumsNo_;
            DatumsLidz = DatumsLidz_;
            AlgaNeapliekMinimums = AlgaNeapliekMinimums_;
        }
    }
}
