/*
 * Describes a pattern color: an optional nested color and a list of content entries that make up
 * the pattern, with a clone method that copies both. The constructor resets both fields to null
 * and then fills them from JSON through JsonHelper.ApplyStrictOptions. The color setter throws
 * when it is given another ColorOptions, and ColorType reports a fixed value.
 */
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ColorOptions : OptionBase, PatternColorOption, IColorOption, IChartOption, ICloneable<PatternColorOption>
    {
        private IColorOption iom;
        private List<ContentOption> ion;
        public ColorOptionType ColorType
        {
            // Always returns the same value from EmbeddedArrays whatever was set; the setter
            // discards its argument, so the type cannot be changed through this property.
            get
            {
                return (ColorOptionType)EmbeddedArrays.GetInt(14);
            }
            set
            {
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(CssColorConverter), new object[] { true })]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] { true })]
        public IColorOption color
        {
            get
            {
                return iom;
            }
            set
            {
                if (iom != value)
                {
                    iom = value;
                }
                // Checks the runtime type of the stored value; a ColorOptions raises
                // ErrorMessageException with the offending value placed in its argument array.
                if (iom is ColorOptions)
                {
                    GrapeCity.DataVisualization.Chart.ErrorCode p = (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16);
                    object[] array = new object[EmbeddedArrays.GetInt(1)];
                    array[EmbeddedArrays.GetInt(0)] = value;
                    throw new ErrorMessageException(p, array);
                }
            }
        }
        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_PathWithStyleOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_PathWithStyleOption" })]
        public List<ContentOption> pattern
        {
            get
            {
                return ion;
            }
            set
            {
                // List<T> does not overload !=, so this compares references and a new list with
                // the same items still replaces the field.
                if (ion != value)
                {
                    ion = value;
                }
            }
        }
        public ColorOptions(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            ion = null;
            iom = null;
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ColorOptions>(this, a, b);
            }
        }
        /// <summary>
        /// Builds a separate copy: same strict mode, the base options carried over through option()
        /// and _setOption, the color passed through the color cloner, and each pattern entry passed
        /// through ContentOptionCloner.
        /// </summary>
        public PatternColorOption clone()
        {
            ColorOptions result = new ColorOptions(null, _strictMode);
            result._setOption(option());
            result.iom = (iom != null) ? ChartItemCloner._colorOptionCloneMarker._cloneOf(iom) : null;
            // A null pattern stays null in the copy because the constructor already set it;
            // otherwise entries are cloned in order and null entries stay null, so three entries
            // with a null in the middle give three entries with a null in the middle.
            if (ion != null)
            {
                List<ContentOption> list = new List<ContentOption>();
                using (List<ContentOption>.Enumerator enumerator = ion.GetEnumerator())
                {
                    while (enumerator.MoveNext())
                    {
                        ContentOption value = enumerator.Current;
                        ArrayExtensions.Append(list, new ContentOption[1]
                        {
                            (value != null) ? ContentOptionCloner.Instance._cloneOf(value) : null
                        });
                    }
                }
                result.ion = list;
            }
            return result;
        }
    }
}
