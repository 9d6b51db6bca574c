/*
 * Value type marking a position in parsed source by character index, line and column. Equality and
 * hashing look only at Index, while IsValid and ToString use line and column.
 */
using System;

namespace GrapeCity.Enterprise.Data.Expressions.Parser
{
    [Serializable]
    public struct Location
    {
        private readonly long _index;
        private readonly long _line;
        private readonly long _column;

        public static readonly Location Empty;

        public Location (long index, long line, long column)
        {
            _index = index;
            _line = line;
            _column = column;
        }

        public long Index { get { return _index; } }

        public long Line { get { return _line; } }

        public long Column { get { return _column; } }

        /// <summary>
        /// Empty and any default Location have line and column zero, so they report invalid.
        /// </summary>
        public bool IsValid { get { return (Line != 0 && Column != 0); } }

        /// <summary>
        /// Inclusive: a location with the same index also counts as before.
        /// </summary>
        public bool Before (Location otherLocation)
        {
            return Index <= otherLocation.Index;
        }

        public override string ToString ()
        {
            return "(" + Convert.ToString (Column) + "," + Convert.ToString (Line) + ")";
        }

        public override bool Equals (object obj)
        {
            return (obj is Location) && Equals ((Location) obj);
        }

        public bool Equals (Location location)
        {
            return location.Index == Index;
        }

        public override int GetHashCode ()
        {
            // Keeps only the low 32 bits of Index.
            return (int) (Index & 0xFFFFFFFF);
        }
    }
}
