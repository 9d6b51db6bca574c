/*
 * Holds a chart legend's settings: placement, orientation, wrapping, text and legend styles,
 * paddings, margin, item spacing and group alignment. Every backing field starts at its default,
 * so a setting reads as null or default until something assigns it. Each setter stores a value
 * only when it differs from the current one, comparing option objects by reference and nullable
 * values by value. The setters for left, top and itemSpace first pass the value through a
 * validator and keep its result. The constructor resets all fields and then, if a JSON element is
 * given, lets JsonHelper.ApplyStrictOptions fill the properties from it.
 */
using System;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using Orientation = GrapeCity.DataVisualization.Chart.Orientation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Legend option object whose properties each pair a private nullable or option-typed field
    /// with attributes naming converters and, for three of them, a validator.
    /// </summary>
    internal class LegendItem5 : OptionBase, ILegend2, IChartOption, IPositionedItem
    {
        /// <summary>
        /// Nullable value fields use null to mean "not set"; the lifted comparisons in the setters
        /// treat null and null as equal and null and any value as different.
        /// </summary>
        private Orientation? _orientation;
        private LegendPosition? _position;
        private Position? _titlePosition;
        private bool? _wrapping;
        private LegendStyleOption _style;
        private TextStyleOption _textStyle;
        private TextStyleOption _titleStyle;
        private TextStyleOption _hoverStyle;
        private PaddingOption _itemPadding;
        private PaddingOption _padding;
        private Position? _labelPosition;
        private HAlign? _groupHAlign;
        private VAlign? _groupVAlign;
        /// <summary>
        /// Left and top are limited by their validators to the 0 to 1 bounds given in their
        /// attributes, so they are fractions rather than absolute offsets.
        /// </summary>
        private double? _left;
        private double? _top;
        private Orientation? _groupOrientation;
        private PaddingOption _groupPadding;
        private MarginOption _margin;
        private ValueOption _itemSpace;

        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(ValueOptionTypeConverter), false)]
        [Converter(typeof(PixelValueConverter), false)]
        [Converter(typeof(ConverterBase2), false)]
        [Validator(typeof(NonNegativeValueValidator), false)]
        public ValueOption itemSpace
        {
            get => this._itemSpace;
            set
            {
                // The validator's return value replaces the incoming value, so the field holds
                // whatever the non-negative check yields, not necessarily the raw input.
                value = new NonNegativeValueValidator(false).validate(value, "", this);
                // Reference comparison: assigning a different ValueOption object with identical
                // content still replaces the field, while assigning the same instance again
                // changes nothing.
                if (!object.ReferenceEquals(this._itemSpace, value))
                {
                    this._itemSpace = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(SpacingConverter), false)]
        [Converter(typeof(BoxSpacingConverter), false)]
        [Converter(typeof(ElementConverter), false, "_MarginOption", true)]
        public MarginOption margin
        {
            get => this._margin;
            set
            {
                // As with the other option-object setters, only a different instance is stored; a
                // null assignment clears a set margin and leaves a null one as it is.
                if (!object.ReferenceEquals(this._margin, value))
                {
                    this._margin = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(ThicknessConverter), false)]
        [Converter(typeof(PixelBoxSpacingConverter), false)]
        [Converter(typeof(ElementConverter), false, "_PaddingOption", true)]
        public PaddingOption groupPadding
        {
            get => this._groupPadding;
            set
            {
                // Group padding shares its converter stack with padding and itemPadding, but is
                // kept in its own field, so setting one of the three leaves the other two
                // unchanged.
                if (!object.ReferenceEquals(this._groupPadding, value))
                {
                    this._groupPadding = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(EnumConverter2), true, typeof(Orientation))]
        [Converter(typeof(EnumConverter), true, typeof(Orientation))]
        public Orientation? groupOrientation
        {
            get => this._groupOrientation;
            set
            {
                // Lifted != on the nullable enum: assigning null over Horizontal or Vertical
                // stores null, and assigning the same orientation again is skipped.
                if (this._groupOrientation != value)
                {
                    this._groupOrientation = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(DoubleConverter), true)]
        [Validator(typeof(NullableDoubleValidator), true, 0, 1)]
        public double? left
        {
            get => this._left;
            set
            {
                // The validator is built with the bounds 0 and 1 from the attribute. Its output,
                // not the argument, is compared and stored.
                value = new NullableDoubleValidator(true, 0, 1, false, false, false, false).validate(value, "", this);
                // Example: with _left null, assigning 0.25 gives 0.25 != null, which is true, so
                // 0.25 is stored; assigning 0.25 again gives false and the field is left alone.
                if (this._left != value)
                {
                    this._left = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(DoubleConverter), true)]
        [Validator(typeof(NullableDoubleValidator), true, 0, 1)]
        public double? top
        {
            get => this._top;
            set
            {
                // Same bounded check as left; top is validated and stored independently of left,
                // so either may be set while the other stays null.
                value = new NullableDoubleValidator(true, 0, 1, false, false, false, false).validate(value, "", this);
                if (this._top != value)
                {
                    this._top = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(EnumConverter2), true, typeof(HAlign))]
        [Converter(typeof(EnumConverter), true, typeof(HAlign))]
        public HAlign? groupHAlign
        {
            get => this._groupHAlign;
            set
            {
                // Horizontal alignment of the item group. It is independent of groupVAlign, and
                // each may be null on its own.
                if (this._groupHAlign != value)
                {
                    this._groupHAlign = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(EnumConverter2), true, typeof(VAlign))]
        [Converter(typeof(EnumConverter), true, typeof(VAlign))]
        public VAlign? groupVAlign
        {
            get => this._groupVAlign;
            set
            {
                if (this._groupVAlign != value)
                {
                    this._groupVAlign = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(EnumConverter2), true, typeof(Position))]
        [Converter(typeof(EnumConverter), true, typeof(Position))]
        public Position? labelPosition
        {
            get => this._labelPosition;
            set
            {
                // labelPosition reuses the Position enum of titlePosition but has its own field,
                // so the label and the title can be placed differently.
                if (this._labelPosition != value)
                {
                    this._labelPosition = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(EnumConverter2), true, typeof(Orientation))]
        [Converter(typeof(EnumConverter), true, typeof(Orientation))]
        public Orientation? orientation
        {
            get => this._orientation;
            set
            {
                if (this._orientation != value)
                {
                    this._orientation = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(EnumConverter2), true, typeof(LegendPosition))]
        [Converter(typeof(EnumConverter), true, typeof(LegendPosition))]
        public LegendPosition? position
        {
            get => this._position;
            set
            {
                // position uses the LegendPosition enum, unlike the Position enum used for the
                // title and labels.
                if (this._position != value)
                {
                    this._position = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(EnumConverter2), true, typeof(Position))]
        [Converter(typeof(EnumConverter), true, typeof(Position))]
        public Position? titlePosition
        {
            get => this._titlePosition;
            set
            {
                if (this._titlePosition != value)
                {
                    this._titlePosition = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(BoolConverter), true)]
        public bool? wrapping
        {
            get => this._wrapping;
            set
            {
                // Three states: null leaves wrapping unset, while true and false are explicit
                // choices that the lifted != keeps apart from null.
                if (this._wrapping != value)
                {
                    this._wrapping = value;
                }
            }
        }
        /// <summary>
        /// style is the only option-object property whose converter attributes pass true as their
        /// first argument, like the nullable value properties.
        /// </summary>
        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(ElementConverter), true, "_LegendStyleOption")]
        public LegendStyleOption style
        {
            get => this._style;
            set
            {
                if (!object.ReferenceEquals(this._style, value))
                {
                    this._style = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(ElementConverter), false, "_TextStyleOption")]
        public TextStyleOption textStyle
        {
            get => this._textStyle;
            set
            {
                // textStyle, titleStyle and hoverStyle share one TextStyleOption type and
                // converter, but each setter writes only its own field.
                if (!object.ReferenceEquals(this._textStyle, value))
                {
                    this._textStyle = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(ElementConverter), false, "_TextStyleOption")]
        public TextStyleOption titleStyle
        {
            get => this._titleStyle;
            set
            {
                if (!object.ReferenceEquals(this._titleStyle, value))
                {
                    this._titleStyle = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(ElementConverter), false, "_TextStyleOption")]
        public TextStyleOption hoverStyle
        {
            get => this._hoverStyle;
            set
            {
                if (!object.ReferenceEquals(this._hoverStyle, value))
                {
                    this._hoverStyle = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(ThicknessConverter), false)]
        [Converter(typeof(PixelBoxSpacingConverter), false)]
        [Converter(typeof(ElementConverter), false, "_PaddingOption", true)]
        public PaddingOption padding
        {
            get => this._padding;
            set
            {
                // Outer padding of the legend, separate from itemPadding around each entry and
                // groupPadding around the group.
                if (!object.ReferenceEquals(this._padding, value))
                {
                    this._padding = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), false)]
        [Converter(typeof(ThicknessConverter), false)]
        [Converter(typeof(PixelBoxSpacingConverter), false)]
        [Converter(typeof(ElementConverter), false, "_PaddingOption", true)]
        public PaddingOption itemPadding
        {
            get => this._itemPadding;
            set
            {
                if (!object.ReferenceEquals(this._itemPadding, value))
                {
                    this._itemPadding = value;
                }
            }
        }

        /// <summary>
        /// The base constructor receives no JSON element, only strict. The supplied element is
        /// applied in the body, after the resets below.
        /// </summary>
        public LegendItem5(System.Text.Json.JsonElement? json = default, bool? strict = default) : base(default(System.Text.Json.JsonElement?), strict)
        {
            // Explicit resets to default for every field, so each setting starts unset before any
            // JSON is read.
            this._orientation = default(Orientation?);
            this._position = default(LegendPosition?);
            this._titlePosition = default(Position?);
            this._wrapping = default(bool?);
            this._style = default(LegendStyleOption);
            this._textStyle = default(TextStyleOption);
            this._titleStyle = default(TextStyleOption);
            this._hoverStyle = default(TextStyleOption);
            this._itemPadding = default(PaddingOption);
            this._padding = default(PaddingOption);
            this._labelPosition = default(Position?);
            this._groupHAlign = default(HAlign?);
            this._groupVAlign = default(VAlign?);
            this._left = default(double?);
            this._top = default(double?);
            this._groupOrientation = default(Orientation?);
            this._groupPadding = default(PaddingOption);
            this._margin = default(MarginOption);
            this._itemSpace = default(ValueOption);
            // Without a JSON element, the object stays fully unset, with every nullable null and
            // every option reference at its default.
            if (json.HasValue)
            {
                // This runs after all the resets, so values read from the JSON cannot be
                // overwritten by them; strict is passed through unchanged.
                JsonHelper.ApplyStrictOptions<LegendItem5>(this, json, strict);
            }
        }
    }
}
