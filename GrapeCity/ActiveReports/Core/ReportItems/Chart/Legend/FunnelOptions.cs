/*
 * Holds funnel chart geometry: width, bottomWidth, topWidth, neckHeight and overlap, plus a border
 * radius and a funnel type, settable directly or from JSON. Each numeric setter validates its
 * input with a NullableDoubleValidator and stores the validator's result. The four width and
 * height values share 0..1 bounds, while overlap alone accepts -1..1. The constructor clears every
 * field and sets funnelType to its enum default. Only then, if JSON is supplied, does it pass the
 * instance to JsonHelper.ApplyStrictOptions.
 */
using GrapeCity.ActiveReports.Core.ReportItems;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;
using System.Text.Json;
using System.Text.Json.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FunnelOptions : OptionBase, IFunnelBar, IChartOption
    {
        private double? _neckHeight;

        private double? _width;

        private double? _bottomWidth;

        private double? _topWidth;

        private double? _overlap;

        private IBorderRadius _borderRadius;

        /// <summary>
        /// Not nullable, so an instance built without JSON, or whose JSON never sets it, reports
        /// the enum's zero value rather than null.
        /// </summary>
        private FunnelType _funnelType;

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(DoubleConverter), new object[]
        {
            true
        })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
        {
            false,
            0,
            1,
            true
        })]
        public double? width
        {
            get
            {
                return this._width;
            }
            set
            {
                // The bounds 0.0 and 1.0 match the attribute above. The value that validate
                // returns, not the raw input, is what the check below compares and stores.
                value = new NullableDoubleValidator(false, new double?(0.0), new double?(1.0), true, false, false, false).validate(value, ResourceStrings.LookupString("&DPwd*{'.!z(2", 58395), this);
                if (this._width != value)
                {
                    this._width = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(DoubleConverter), new object[]
        {
            true
        })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
        {
            false,
            0,
            1,
            true
        })]
        public double? bottomWidth
        {
            get
            {
                return this._bottomWidth;
            }
            set
            {
                // Same 0..1 bounds as width. bottomWidth and topWidth are validated independently,
                // so nothing here stops bottomWidth from exceeding topWidth or the reverse.
                value = new NullableDoubleValidator(false, new double?(0.0), new double?(1.0), true, false, false, false).validate(value, ResourceStrings.LookupString("&DPwd*{'.!z(2", 62055), this);
                if (this._bottomWidth != value)
                {
                    this._bottomWidth = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(DoubleConverter), new object[]
        {
            true
        })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
        {
            false,
            0,
            1,
            true
        })]
        public double? topWidth
        {
            get
            {
                return this._topWidth;
            }
            set
            {
                value = new NullableDoubleValidator(false, new double?(0.0), new double?(1.0), true, false, false, false).validate(value, ResourceStrings.LookupString("&DPwd*{'.!z(2", 57902), this);
                if (this._topWidth != value)
                {
                    this._topWidth = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(DoubleConverter), new object[]
        {
            true
        })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
        {
            false,
            0,
            1,
            true
        })]
        public double? neckHeight
        {
            get
            {
                return this._neckHeight;
            }
            set
            {
                // neckHeight also uses 0..1, and no check ties it to any of the widths.
                value = new NullableDoubleValidator(false, new double?(0.0), new double?(1.0), true, false, false, false).validate(value, ResourceStrings.LookupString("&DPwd*{'.!z(2", 58398), this);
                if (this._neckHeight != value)
                {
                    this._neckHeight = value;
                }
            }
        }

        /// <summary>
        /// Overlap is the only numeric option with a negative lower bound. Both this attribute and
        /// the validator in the setter use -1 and 1, so a value such as -0.5 lies within this range
        /// but outside the 0..1 range of the other four.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            true
        })]
        [ConverterAttribute(typeof(DoubleConverter), new object[]
        {
            true
        })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[]
        {
            false,
            -1,
            1,
            true
        })]
        public double? overlap
        {
            get
            {
                return this._overlap;
            }
            set
            {
                value = new NullableDoubleValidator(false, new double?(-1.0), new double?(1.0), true, false, false, false).validate(value, ResourceStrings.LookupString("&DPwd*{'.!z(2", 58244), this);
                if (this._overlap != value)
                {
                    this._overlap = value;
                }
            }
        }

        /// <summary>
        /// Unlike the other properties, every converter here gets false as its first argument, and
        /// ElementConverter also receives a string argument.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[]
        {
            false
        })]
        [ConverterAttribute(typeof(BorderRadiusConverter), new object[]
        {
            false
        })]
        [ConverterAttribute(typeof(RadiusConverter), new object[]
        {
            false
        })]
        [ConverterAttribute(typeof(ElementConverter), new object[]
        {
            false,
            "_BorderRadiusOption"
        })]
        public IBorderRadius borderRadius
        {
            get
            {
                return this._borderRadius;
            }
            set
            {
                // Operands typed as an interface compare by reference, so an equal but distinct
                // radius object still replaces the stored one.
                if (this._borderRadius != value)
                {
                    this._borderRadius = value;
                }
            }
        }

        [ConverterAttribute(typeof(EnumConverter2), new object[]
        {
            true,
            typeof(FunnelType)
        })]
        [ConverterAttribute(typeof(EnumConverter), new object[]
        {
            true,
            typeof(FunnelType)
        })]
        public FunnelType funnelType
        {
            get
            {
                return this._funnelType;
            }
            set
            {
                // Plain enum comparison, so assigning the current value leaves the field
                // untouched.
                if (this._funnelType != value)
                {
                    this._funnelType = value;
                }
            }
        }

        public FunnelOptions(JsonElement? json = null, bool? strict = null) : base(null, strict)
        {
            this._width = null;
            this._bottomWidth = null;
            this._topWidth = null;
            this._neckHeight = null;
            this._overlap = null;
            this._borderRadius = null;
            // Explicit default keeps funnelType at the enum's zero member until JSON or a caller
            // supplies another value.
            this._funnelType = default(FunnelType);
            int skip;
            if (json != null)
            {
                skip = 0;
            }
            else
            {
                skip = 1;
            }
            // The JSON is applied last, after every field has been reset, so it overrides these
            // defaults instead of being overwritten by them.
            if (skip == 0)
            {
                JsonHelper.ApplyStrictOptions<FunnelOptions>(this, json, strict);
            }
        }
    }
}
