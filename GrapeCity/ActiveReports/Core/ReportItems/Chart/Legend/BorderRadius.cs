/*
 * Holds a pair of corner radii, one horizontal and one vertical, each set through a property that
 * stores it unless it is the instance already held. The constructor clears both and then applies
 * an optional JSON element with the given strict mode. clone builds a new object with the same
 * strict mode and moves the base option state across through option and _setOption. It then passes
 * each non-null radius to the corner-radius clone maker, so a null radius stays null in the
 * result.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {

    internal class BorderRadius : OptionBase, IBorderRadius, IChartOption, ICloneable<IBorderRadius> {
        private ICornerRadii? _horizontal;

        private ICornerRadii? _vertical;

        /// <summary>
        /// Gets or sets horizontal border radius.
        /// </summary>
        [Converter(typeof(NumberParseConverter), new object[] { false })]
        [Converter(typeof(CornerRadiusConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_BorderRadiusValueOption" })]
        [Converter(typeof(ObjectConverter), new object[] { false })]
        public ICornerRadii? horizontalRadius {
            get {
                return _horizontal;
            }
            set {
                // Only a different instance is stored: setting the same object again does nothing,
                // and assigning null clears the radius.
                if (!ReferenceEquals(_horizontal, value)) {
                    _horizontal = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets vertical border radius.
        /// </summary>
        [Converter(typeof(NumberParseConverter), new object[] { false })]
        [Converter(typeof(CornerRadiusConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_BorderRadiusValueOption" })]
        [Converter(typeof(ObjectConverter), new object[] { false })]
        public ICornerRadii? verticalRadius {
            get {
                return _vertical;
            }
            set {
                if (!ReferenceEquals(_vertical, value)) {
                    _vertical = value;
                }
            }
        }

        public BorderRadius(JsonElement? json = null, bool? strictMode = null)
            : base(null, strictMode) {
            this._horizontal = null;
            this._vertical = null;
            if (json != null)
                JsonHelper.ApplyStrictOptions<BorderRadius>(this, json, strictMode);
        }

        public IBorderRadius clone() {
            // The copy starts empty with the source's strict mode; json is null here, so nothing
            // is parsed.
            BorderRadius dest = new BorderRadius(null, this._strictMode);
            dest._setOption(this.option());
            // A null radius is skipped, and the copy keeps the null the constructor gave it.
            if (this._horizontal != null) {
                dest._horizontal = (this._horizontal == null) ? null : CornerRadiusOptionCloner._borderRadiusValueOptionCloneMaker._cloneOf(this._horizontal);
            }
            if (this._vertical != null) {
                dest._vertical = (this._vertical == null) ? null : CornerRadiusOptionCloner._borderRadiusValueOptionCloneMaker._cloneOf(this._vertical);
            }
            return (IBorderRadius)dest;
        }

    }

}
