/*
 * Models one named dimension: the encoding definition it belongs to plus an ordered list of its
 * values. Values are appended with _addValue and taken out one at a time with _removeValue.
 * _dimensionValues hands back the same list that both of these edit.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Numerics;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DimensionMember : IDimension
    {
        private readonly IEncodingDefinitionProvider definition;
        /// <summary>
        /// Starts empty and keeps insertion order; the same value may be added more than once.
        /// </summary>
        private readonly List<IDimensionValue> values;
        private string name;

        public DimensionMember(IEncodingDefinitionProvider definition, string name)
        {
            this.definition = definition;
            this.Name = name;
            this.values = new List<IDimensionValue>();
        }

        public void _addValue(IDimensionValue value)
        {
            ArrayExtensions.Append<IDimensionValue>(this.values, new IDimensionValue[1] { value });
        }

        /// <summary>
        /// Only the entry at the position indexOf reports is removed, so a value added twice needs
        /// two calls; returns false when the value is not present.
        /// </summary>
        public bool _removeValue(IDimensionValue value)
        {
            int index = ArrayExtensions.indexOf<IDimensionValue>(this.values, value);
            if (index < 0)
                return false;
            ArrayExtensions.splice<IDimensionValue>(this.values, new int?(index), new int?(1), Array.Empty<IDimensionValue>());
            return true;
        }

        public string Name
        {
            get
            {
                return this.name;
            }
            private set
            {
                this.name = value;
            }
        }

        public IEncodingDefinitionProvider _getDefinition()
        {
            return this.definition;
        }

        /// <summary>
        /// Returns the internal list itself, so changes a caller makes to it change this member's
        /// values.
        /// </summary>
        public List<IDimensionValue> _dimensionValues()
        {
            return this.values;
        }
    }
}
