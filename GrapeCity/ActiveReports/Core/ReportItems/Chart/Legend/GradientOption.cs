/*
 * Describes a radial gradient color option made of an extent keyword, a list of color stops and a
 * list of positions. These can be set through properties or read from a JSON element at
 * construction. Only the position setter checks its input: it runs each incoming list through
 * GradientPositionListValidator before storing it. clone builds a separate instance with the same
 * strict mode and option, copies the keyword, and copies both lists element by element through the
 * stop and position cloners, so edits to the copy's lists do not reach the original.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GradientOption : OptionBase, RadialGradientOption, IColorOption, IChartOption, ICloneable<RadialGradientOption>
    {
        private GrapeCity.DataVisualization.Options.GradientExtentKeyword extentKeywordValue;
        private List<IGradientStop2> colorStopsValue;
        private List<IGradientPosition> positionValue;
        /// <summary>
        /// ColorType is fixed: the getter always returns the enum value cast from 1, and the setter
        /// ignores its argument.
        /// </summary>
        public GrapeCity.DataVisualization.Options.ColorOptionType ColorType
        {
            get
            {
                return (GrapeCity.DataVisualization.Options.ColorOptionType)1;
            }

            set
            {
            }
        }

        [Converter(typeof(EnumConverter2), new object[]
        {
            true,
            typeof(GrapeCity.DataVisualization.Options.GradientExtentKeyword)
        })]
        [Converter(typeof(EnumConverter), new object[]
        {
            true,
            typeof(GrapeCity.DataVisualization.Options.GradientExtentKeyword)
        })]
        public GrapeCity.DataVisualization.Options.GradientExtentKeyword extentKeyword
        {
            get
            {
                return extentKeywordValue;
            }

            set
            {
                if (extentKeywordValue != value)
                {
                    extentKeywordValue = value;
                }
            }
        }

        /// <summary>
        /// colorStops stores the given list itself rather than a copy, so later changes to that
        /// list show through this option.
        /// </summary>
        [Converter(typeof(GradientStopListConverter), new object[]
        {
            true
        })]
        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [Converter(typeof(GradientStopConverter), new object[]
        {
            true
        })]
        public List<IGradientStop2> colorStops
        {
            get
            {
                return colorStopsValue;
            }

            set
            {
                if (colorStopsValue != value)
                {
                    colorStopsValue = value;
                }
            }
        }

        [Converter(typeof(NamedItemListConverter), new object[]
        {
            true,
            "_GradientPositionOption"
        })]
        [Converter(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [Converter(typeof(ElementListConverter), new object[]
        {
            true,
            "_GradientPositionOption"
        })]
        [Validator(typeof(GradientPositionListValidator), new object[]
        {
            true
        })]
        public List<IGradientPosition> position
        {
            get
            {
                return positionValue;
            }

            set
            {
                // The incoming list is replaced by whatever validate returns before the
                // comparison. What gets stored is therefore the validator's result, not
                // necessarily the caller's list. The looked-up resource string and this instance
                // are passed along to the validator.
                value = new GradientPositionListValidator(true).validate(value, ResourceStrings.LookupString("821", 61177), this);
                if (positionValue != value)
                {
                    positionValue = value;
                }
            }
        }

        /// <summary>
        /// Defaults are set before the JSON source is applied: no stops, no positions, and an
        /// extent keyword taken from EmbeddedArrays.GetInt(14). A source, when given, then
        /// overrides whatever it contains.
        /// </summary>
        public GradientOption(global::System.Nullable<global::System.Text.Json.JsonElement> _source = default(global::System.Nullable<global::System.Text.Json.JsonElement>), global::System.Nullable<bool> _strictMode = default(global::System.Nullable<bool>)) : base(default(global::System.Nullable<global::System.Text.Json.JsonElement>), _strictMode)
        {
            colorStopsValue = null;
            extentKeywordValue = (GrapeCity.DataVisualization.Options.GradientExtentKeyword)EmbeddedArrays.GetInt(14);
            positionValue = null;
            if (_source.HasValue) JsonHelper.ApplyStrictOptions(this, _source, _strictMode);
        }

        public RadialGradientOption clone()
        {
            GradientOption copy = default(GradientOption);
            global::System.Nullable<global::System.Text.Json.JsonElement> _optionSource;
            _optionSource = default(global::System.Nullable<global::System.Text.Json.JsonElement>);
            List<IGradientStop2> stopsCopy;
            List<IGradientPosition> positionsCopy;
            // The copy is created without a JSON source, so nothing is parsed. The inherited
            // option from option() is then carried over through _setOption.
            copy = new GradientOption(_optionSource, this._strictMode);
            copy._setOption(this.option());
            // Fields of the copy are written directly rather than through the setters, so the
            // position list is not run through the validator a second time.
            copy.extentKeywordValue = extentKeywordValue;
            // A null list stays null on the copy, while a non-null list, even an empty one,
            // becomes a new list. Null entries are kept as null entries: for example, stops [s1,
            // null] become [clone of s1, null].
            if (this.colorStopsValue != null)
            {
                stopsCopy = new List<IGradientStop2>();
                foreach (var item in this.colorStopsValue)
                {
                    ArrayExtensions.Append(stopsCopy, new IGradientStop2[] { item != null ? ColorStopCloner.Instance._cloneOf(item) : null });
                }

                copy.colorStopsValue = stopsCopy;
            }

            if (this.positionValue != null)
            {
                positionsCopy = new List<IGradientPosition>();
                foreach (var item in this.positionValue)
                {
                    ArrayExtensions.Append(positionsCopy, new IGradientPosition[] { item != null ? GradientPositionCloner.Instance._cloneOf(item) : null });
                }

                copy.positionValue = positionsCopy;
            }

            return copy;
        }
    }
}
