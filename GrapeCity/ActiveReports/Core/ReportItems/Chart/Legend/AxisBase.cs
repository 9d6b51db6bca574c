namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Chart;

    /// <summary>
    /// Numeric scale with numeric values.
    /// </summary>
    internal abstract class AxisBase : AxisScaleBase, IPaddedScale, IScale2
    {
        /// <summary>
		/// DomainPadding property variable.
		/// </summary>
		private List<Double> domainPadding;

        /// <summary>
        /// RangePadding property variable.
        /// </summary>
        private List<Double> rangePadding;

        /// <summary>
        /// Start value of the range.
        /// </summary>
        private Double rangeStart;

        /// <summary>
        /// End value of the range.
        /// </summary>
        private Double rangeEnd;

        /// <summary>
        /// Current domain min value after scale calculations.
        /// </summary>
        protected Double LowerBound;

        /// <summary>
        /// Current domain max value after scale calculations.
        /// </summary>
        protected Double UpperBound;

        /// <summary>
        /// Calculated value range for current scale.
        /// </summary>
        protected IMinMax ValueRange;

        /// <summary>
        /// Abstract method to calculate current scale.
        /// </summary>
        protected abstract void RefreshAxisLayout();

        /// <summary>
		/// Initializes a new instance of the <see cref="AxisBase"/> class.
		/// </summary>
		/// <param name="definition">Parent definition class of target class.</param>
		public AxisBase(ITickBuilder definition) : base(definition)
        {
            this.domainPadding = new List<Double> { 0, 0 };
            this.rangePadding = new List<Double> { 0, 0 };
            this.rangeStart = EmbeddedArrays.GetDouble(2);
            this.rangeEnd = EmbeddedArrays.GetDouble(2);
            this.LowerBound = EmbeddedArrays.GetDouble(2);
            this.UpperBound = EmbeddedArrays.GetDouble(2);
            this.ValueRange = new AxisRange(EmbeddedArrays.GetDouble(2), EmbeddedArrays.GetDouble(2));
        }

        /// <summary>
		/// Returns DomainPadding property.
		/// </summary>
		/// <returns>Value of DomainPadding property.</returns>
		public List<Double> _getDomainPadding()
        {
            // A copy is returned so callers cannot change the padding without going through the
            // setter that marks the scale dirty.
            return ArrayExtensions.slice(domainPadding);
        }

        /// <summary>
		/// Sets DomainPadding property.
		/// </summary>
		/// <param name="rdomPad">New value of DomainPadding property.</param>
		public void _setDomainPadding(List<Double> rdomPad)
        {
            // Padding must hold exactly one start and one end entry; the indexed reads elsewhere
            // rely on this.
            if (rdomPad.Count != 2)
            {
                throw new ChartErrorException(ErrorCode.InvalidDomainPaddingPropertyValue, new Object[] { rdomPad });
            }

            // The scale is marked dirty so the next refresh recomputes with the new padding.
            this.NotifyDomainPaddingChanged();
            this.domainPadding = rdomPad;
        }

        /// <summary>
        /// Returns RangePadding property.
        /// </summary>
        /// <returns>Value of RangePadding property.</returns>
        public List<Double> _getRangePadding()
        {
            return ArrayExtensions.slice(rangePadding);
        }

        /// <summary>
        /// Sets RangePadding property.
        /// </summary>
        /// <param name="rdomPad">New value of RangePadding property.</param>
        public void _setRangePadding(List<Double> rdomPad)
        {
            // Same two-entry rule as the domain padding.
            if (rdomPad.Count != 2)
            {
                throw new ChartErrorException(ErrorCode.InvalidDomainPaddingPropertyValue, new Object[] { rdomPad });
            }

            this.NotifyRangePaddingChanged();
            this.rangePadding = rdomPad;
        }

        /// <summary>
		/// Protected method to call after configured DomainPadding property.
		/// </summary>
		protected void NotifyDomainPaddingChanged()
        {
            this.MarkDirty();
        }

        /// <summary>
		/// Protected method to call after configured RangePadding property.
		/// </summary>
		protected void NotifyRangePaddingChanged()
        {
            this.MarkDirty();
        }

        /// <summary>
		/// Protected method for getting current domain min value after scale calculations.
		/// </summary>
		/// <returns>Current domain min value after scale calculations</returns>
		protected override Double ComputeMinimum()
        {
            return this.LowerBound;
        }

        /// <summary>
        /// Protected method for getting current domain max value after scale calculations.
        /// </summary>
        /// <returns>Current domain max value after scale calculations.</returns>
        protected override Double ComputeMaximum()
        {
            return this.UpperBound;
        }

        /// <summary>
        /// Protected method for getting axis minimum value.
        /// </summary>
        /// <returns>Axis minimum value.</returns>
        protected override Double ComputeNiceMinimum()
        {
            // The axis minimum extends below the data bound by the start domain padding.
            return this.LowerBound - (Double)this.domainPadding[0];
        }

        /// <summary>
        /// Protected method for getting axis maximum value.
        /// </summary>
        /// <returns>Axis maximum value.</returns>
        protected override Double ComputeNiceMaximum()
        {
            // The axis maximum extends above the data bound by the end domain padding.
            return this.UpperBound + (Double)this.domainPadding[1];
        }

        /// <summary>
        /// Sets new value of Range property.
        /// </summary>
        /// <param name="range">New Range value.</param>
        public override void _internalSetRange(List<Double> range)
        {
            base._internalSetRange(range);
            // The range ends are re-read right away so start and end computations see the new
            // range without a full recalculation.
            this.LoadRangeBounds();
        }

        /// <summary>
        /// Calculates the start of the range after applying padding.
        /// </summary>
        /// <returns>Start of the padded range.</returns>
        protected override Double ComputeStart()
        {
            // Direction is -1 when the range runs downward (start above end), so padding always
            // moves the start toward the end.
            Double direction = this.rangeStart > this.rangeEnd ? -1 : 1;
            var rangeLength = Math.Abs(this.rangeStart - this.rangeEnd);
            var startDomainPadding = this.domainPadding[0];
            var startRangePadding = this.rangePadding[0];
            var endRangePadding = this.rangePadding[1];
            var totalRangePadding = startRangePadding + endRangePadding;
            // When the two range paddings together exceed the available length, the span is split
            // between them in proportion, so start and end meet at one point instead of crossing.
            // Example: length 100, paddings 90 and 60 give ratio 0.6, so the start moves 60 in.
            if (totalRangePadding > rangeLength && totalRangePadding > 0)
            {
                var paddingRatio = startRangePadding / totalRangePadding;
                return this.rangeStart + direction * paddingRatio * rangeLength;
            }

            // Without domain padding the range padding applies in full; this also avoids dividing
            // by the bound span below.
            if (startDomainPadding == 0)
            {
                return this.rangeStart + direction * startRangePadding;
            }

            var currentDomainDifference = this.UpperBound - this.LowerBound;
            // Domain padding already widens the mapped domain, which itself leaves room at the
            // start; only the part of the range padding not covered by that room is added.
            // Example: length 200, paddings 10 and 10, domain padding 5 over a bound span of 90
            // gives 10 - 180*5/90 = 0, so no extra offset.
            var startOffset = startRangePadding - (rangeLength - totalRangePadding) * startDomainPadding / currentDomainDifference;
            // A zero or negative offset means the domain padding covers the range padding, so the
            // start stays at the range start.
            if (startOffset > 0)
            {
                return this.rangeStart + direction * startOffset;
            }

            return this.rangeStart;
        }

        /// <summary>
        /// Calculates the end of the range after applying padding.
        /// </summary>
        /// <returns>End of the padded range.</returns>
        protected override Double ComputeEnd()
        {
            // The sign is inverted compared with the start, so the end is pulled back toward the
            // start.
            Double direction = this.rangeStart > this.rangeEnd ? 1 : -1;
            var rangeLength = Math.Abs(this.rangeStart - this.rangeEnd);
            var startRangePadding = this.rangePadding[0];
            var endRangePadding = this.rangePadding[1];
            var endDomainPadding = this.domainPadding[1];
            var totalRangePadding = startRangePadding + endRangePadding;
            // Same proportional split as the start, using the end padding's share of the total.
            if (totalRangePadding > 0 && totalRangePadding > rangeLength)
            {
                var paddingRatio = endRangePadding / totalRangePadding;
                return this.rangeEnd + direction * paddingRatio * rangeLength;
            }

            if (endDomainPadding == 0)
            {
                return this.rangeEnd + direction * endRangePadding;
            }

            var currentDomainDifference = this.UpperBound - this.LowerBound;
            // Mirrors the start offset: the end range padding is reduced by the room the end
            // domain padding already gives.
            var endOffset = endRangePadding - (rangeLength - totalRangePadding) * endDomainPadding / currentDomainDifference;
            if (endOffset > 0)
            {
                return this.rangeEnd + direction * endOffset;
            }

            return this.rangeEnd;
        }

        /// <summary>
        /// Calculates domain to screen transformation (range from plot area value range).
        /// </summary>
        /// <returns>Domain to screen transformation (range from plot area value range).</returns>
        public override IMinMax _valueRange()
        {
            this._refresh();
            return this.ValueRange;
        }

        /// <summary>
        /// Converts value into plot area coordinate.
        /// </summary>
        /// <param name="domainValue">Value to convert.</param>
        /// <returns>Plot area coordinate converted from value.</returns>
		public override Double? value(Double? domainValue)
        {
            // Missing or NaN input yields null instead of a coordinate.
            if (!(domainValue.HasValue && !NumberUtil.isNaN(domainValue)))
            {
                return null;
            }

            // Refresh first so the bounds, value range and range ends used below are current.
            this._refresh();

            var rangeTo = this.ComputeEnd();
            var rangeFrom = this.ComputeStart();
            var range = this.ValueRange;
            var toMax = (Double)range.Maximum;
            var toMin = (Double)range.Minimum;
            // An empty value span would divide by zero, so every value maps to one fixed point
            // derived from the padded start and end.
            if (toMax == toMin)
            {
                return (rangeTo - rangeFrom) / EmbeddedArrays.GetDouble(24) + rangeFrom;
            }

            // Linear map from the value range onto the padded start and end; a value at the range
            // minimum lands on the start.
            return (rangeTo - rangeFrom) / (toMax - toMin) * (domainValue.Value - toMin) + rangeFrom;
        }

        /// <summary>
        /// Setups new scale value limits.
        /// </summary>
        protected override void Recalculate()
        {
            // Range ends are read before the domain bounds, and both must be set before the
            // subclass recomputes the layout that relies on them.
            this.LoadRangeBounds();
            this.ComputeDomainBounds();
            this.RefreshAxisLayout();
        }

        /// <summary>
        /// Refreshes scale calculations.
        /// </summary>
        protected void LoadRangeBounds()
        {
            var range = this._getRange();
            // Ranges without exactly two entries leave the previous range ends in place.
            if (range.Count == 2)
            {
                // With a reversed axis the range ends are swapped, so the computations run from
                // the far end.
                if (this._getReversed() == false)
                {
                    this.rangeStart = (Double)range[0];
                    this.rangeEnd = (Double)range[1];
                }
                else
                {
                    this.rangeStart = (Double)range[1];
                    this.rangeEnd = (Double)range[0];
                }
            }
        }

        /// <summary>
        /// Refreshes domain properties.
        /// </summary>
        protected virtual void ComputeDomainBounds()
        {
            var domain = this._getDomain();
            Double? domainMin = ArrayExtensions.Get<Double?>(domain, 0);
            Double? domainMax = ArrayExtensions.Get<Double?>(domain, 1);
            // With neither bound given, both collapse to zero.
            if (!domainMin.HasValue && !domainMax.HasValue)
            {
                domainMax = default(Double);
                domainMin = domainMax;
            }
            else if (NumberUtil.isNaN(domainMin) && NumberUtil.isNaN(domainMax))
            {
                domainMax = default(Double);
                domainMin = domainMax;
            }
            else if (!domainMin.HasValue)
            {
                domainMin = domainMax;
            }
            else if (!domainMax.HasValue)
            {
                domainMax = domainMin;
            }

            this.LowerBound = (Double)domainMin;
            this.UpperBound = (Double)domainMax;
        }
    }
}
