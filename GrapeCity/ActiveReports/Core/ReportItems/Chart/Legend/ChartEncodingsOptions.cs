/*
 * Groups the encodings of a chart plot: value axes, category, detail groupings, color, size,
 * shape, background color, lightness, the text, tooltip and extend content lists, layout and a
 * filter. Each is an option object or a list of them, set by callers or read from a JSON element
 * in the constructor. Most setters simply replace the stored reference when it differs. lightness
 * and extend apply their own defaults in the setter, so they behave differently from the rest.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartEncodingsOptions : OptionBase, EncodingOptions, IChartOption
    {
        private List<ChartAxis2> _values;

        private IDistinctTransform _category;

        private List<IGroupSort> _details;

        private IRangeGroup _color;

        private ICategoryAggregate _size;

        private IAggregateOptions _shape;

        private IAggregateSort _backgroundColor;

        private LightnessEncoding _lightness;

        private List<IAliasAggregate> _text;

        private List<IAliasAggregate> _tooltip;

        private List<IAliasAggregate> _extend;

        private ITypedField _layout;

        private IFilterCondition _filter;
        /// <summary>
        /// The setter keeps the caller's list by reference, so items the caller adds to it later
        /// are seen here too.
        /// </summary>
        [Converter(typeof(ValueListConverter2), new object[] { false })]
        [Converter(typeof(ObsoleteAttribute2), new object[] { false })]
        [Converter(typeof(ObjectConverter), new object[] { false })]
        public List<ChartAxis2> values
        {
            get { return _values; }
            set
            {
                if ((object)_values != (object)value)
                {
                    _values = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_CategoryEncodingOption" })]
        public IDistinctTransform category
        {
            get { return _category; }
            set
            {
                if ((object)_category != (object)value)
                {
                    _category = value;
                }
            }
        }
        /// <summary>
        /// details, text, tooltip and extend are read through NamedItemListConverter or
        /// ElementListConverter with one tag string per property, and the three content lists share
        /// _ContentEncodingOption.
        /// </summary>
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_DetailEncodingOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_DetailEncodingOption" })]
        public List<IGroupSort> details
        {
            get { return _details; }
            set
            {
                if ((object)_details != (object)value)
                {
                    _details = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_ColorEncodingOption" })]
        public IRangeGroup color
        {
            get { return _color; }
            set
            {
                if ((object)_color != (object)value)
                {
                    _color = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_SizeEncodingOption" })]
        public ICategoryAggregate size
        {
            get { return _size; }
            set
            {
                if ((object)_size != (object)value)
                {
                    _size = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_ShapeEncodingOption" })]
        public IAggregateOptions shape
        {
            get { return _shape; }
            set
            {
                if ((object)_shape != (object)value)
                {
                    _shape = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_BackgroundColorEncodingOption" })]
        public IAggregateSort backgroundColor
        {
            get { return _backgroundColor; }
            set
            {
                if ((object)_backgroundColor != (object)value)
                {
                    _backgroundColor = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_LightnessEncodingOption" })]
        public LightnessEncoding lightness
        {
            get { return _lightness; }
            set
            {
                // The reference check comes first, so assigning null while _lightness is already
                // null keeps it null. Only a null that replaces an existing value is turned into a
                // new AggregateOptions.
                if ((object)_lightness != (object)value)
                {
                    if (value == null)
                    {
                        // The default is a fresh AggregateOptions with no element and no strict
                        // mode, so each such assignment yields a distinct instance. Example:
                        // lightness = x; lightness = null; leaves lightness as a new empty
                        // AggregateOptions, not null.
                        value = new AggregateOptions(default(System.Nullable<JsonElement>), default(bool?));
                    }
                    _lightness = value;
                }
            }
        }
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_ContentEncodingOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_ContentEncodingOption" })]
        public List<IAliasAggregate> text
        {
            get { return _text; }
            set
            {
                if ((object)_text != (object)value)
                {
                    _text = value;
                }
            }
        }
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_ContentEncodingOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_ContentEncodingOption" })]
        public List<IAliasAggregate> tooltip
        {
            get { return _tooltip; }
            set
            {
                if ((object)_tooltip != (object)value)
                {
                    _tooltip = value;
                }
            }
        }
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_ContentEncodingOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_ContentEncodingOption" })]
        public List<IAliasAggregate> extend
        {
            get { return _extend; }
            set
            {
                // Whatever value is passed, the first call ensures a list exists: setting null on
                // a fresh instance leaves an empty list rather than null.
                if (_extend == null)
                {
                    _extend = new List<IAliasAggregate>();
                }
                // A null value never clears an existing list; it is ignored. Example: extend =
                // list; extend = null; still returns list.
                if (value != null && (object)_extend != (object)value)
                {
                    _extend = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_LayoutEncodingOption" })]
        public ITypedField layout
        {
            get { return _layout; }
            set
            {
                if ((object)_layout != (object)value)
                {
                    _layout = value;
                }
            }
        }
        /// <summary>
        /// filter is read through ChoiceConverter, unlike the single-object encodings above, which
        /// use ElementConverter with a tag.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ChoiceConverter), new object[] { true })]
        public IFilterCondition filter
        {
            get { return _filter; }
            set
            {
                if ((object)_filter != (object)value)
                {
                    _filter = value;
                }
            }
        }
        /// <summary>
        /// Every encoding starts null, including lightness and extend, whose setter defaults are
        /// not applied here; those defaults take effect only when the JSON or a caller assigns the
        /// property. The base gets no element so that these resets come before the element is
        /// applied.
        /// </summary>
        public ChartEncodingsOptions(System.Nullable<JsonElement> element = default(System.Nullable<JsonElement>), bool? strictMode = default(bool?)) : base((System.Nullable<System.Text.Json.JsonElement>)default, strictMode)
        {
            this._values = null;
            this._category = null;
            this._details = null;
            this._color = null;
            this._size = null;
            this._shape = null;
            this._backgroundColor = null;
            this._lightness = null;
            this._text = null;
            this._tooltip = null;
            this._extend = null;
            this._layout = null;
            this._filter = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ChartEncodingsOptions>(this, element, strictMode);
            }
        }
    }
}
