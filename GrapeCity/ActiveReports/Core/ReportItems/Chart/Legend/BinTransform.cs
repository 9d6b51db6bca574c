/*
 * Holds the settings of a bin transform over chart data: the field to compute, the binning options
 * to apply and the name the result is written under. Type always reports TransformType.Bin. The
 * constructor resets the three fields and then applies an optional JSON element through
 * JsonHelper.ApplyStrictOptions, passing strictMode along. Only outputAs is run through a
 * validator before it is stored; bin and field are stored as given.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {

    internal class BinTransform : TransformOption, IBinTransform, ITransform, IChartOption {
        public override TransformType Type {
            get {
                return TransformType.Bin;
            }
        }

        /// <summary>
        /// Binning settings, held as any IBinning implementation; StepsOption is one such type.
        /// </summary>
        private IBinning? _bin;

        private string? _field;

        private string? _outputAs;

        /// <summary>
        /// Gets or sets binning options.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(SecondaryConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_BinOption" })]
        public IBinning? bin {
            get {
                return _bin;
            }
            set {
                // The stored options are replaced unless value is the very instance already held,
                // so an equal but separate object still replaces them.
                if (_bin == null || !ReferenceEquals(_bin, value)) {
                    _bin = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets the name of field to compute.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string? field {
            get {
                return _field;
            }
            set {
                if (this._field != value)
                    this._field = value;
            }
        }

        /// <summary>
        /// Gets or sets the output field name for the computed value.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        [Validator(typeof(DefaultLabelValidator), new object[] { false, false })]
        public string? outputAs {
            get {
                return _outputAs;
            }
            set {
                // What gets stored is the value DefaultLabelValidator returns, not the raw input.
                value = new DefaultLabelValidator(false, false)
                    .validate(value, "outputAs", this);
                if (this._outputAs != value)
                    this._outputAs = value;
            }
        }

        public BinTransform(JsonElement? json = null, bool? strictMode = null)
            : base(null, strictMode) {
            this._bin = null;
            this._field = null;
            this._outputAs = null;
            if (json != null)
                JsonHelper.ApplyStrictOptions<BinTransform>(this, json, strictMode);
        }
    }
}
