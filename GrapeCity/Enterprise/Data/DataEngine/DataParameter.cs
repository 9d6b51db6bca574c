using System;

namespace GrapeCity.Enterprise.Data.DataEngine
{
    /// <summary>
    /// Represents a parameter passed to a report data provider via <see cref="GetRecordSetArgs"/> 
    /// </summary>
    public struct DataParameter : IEquatable<DataParameter>
    {
        /// <summary>
        /// Parameter name as used in report definition.
        /// </summary>
        public readonly string Name;

        /// <summary>
        /// Parameter value.
        /// </summary>
        public readonly object Value;

        public DataParameter(string name, object value)
        {
            // An empty name is rejected as well as null, so Name is never null for a constructed
            // value, though default(DataParameter) still has a null Name.
            if (string.IsNullOrEmpty(name))
                throw new ArgumentNullException(nameof(name));
            Name = name;
            Value = value;
        }

        public bool Equals(DataParameter other) =>
            Equals(Name, other.Name) && Equals(Value, other.Value);

        public override bool Equals(object obj) =>
            obj is DataParameter && Equals((DataParameter)obj);

        /// <summary>
        /// Name is never null after the constructor; a default instance has a null Name and would
        /// throw here.
        /// </summary>
        public override int GetHashCode() =>
            (Name.GetHashCode()) ^ (Value != null ? Value.GetHashCode() : 0);
    }
}
