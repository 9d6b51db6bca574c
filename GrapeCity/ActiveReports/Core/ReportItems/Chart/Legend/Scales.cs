/*
 * Two value scales, one linear and one logarithmic, extend AxisBase and hand their numeric work to
 * an injected calculator: snapping bounds, adjusting them around the origin, building the value
 * range and producing ticks. Each first lets the base class compute domain bounds and then
 * replaces LowerBound and UpperBound with the calculator's result. The nice-minimum and
 * nice-maximum overrides pick between the base class result and a stored field, depending on
 * whether the matching domain entry holds a real number. RefreshValueRange chains those two
 * overrides into the calculator to set ValueRange.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal partial class LinearScale : AxisBase, ILinearScaleValue, IScale2
    {
		/// <summary>
		/// Set from an embedded default in the constructor and handed back unchanged by
		/// _getTickNumber.
		/// </summary>
		private double? tickNumber;
		/// <summary>
		/// Fallback bounds that the nice-minimum and nice-maximum overrides return unless the base
		/// class result lies further out.
		/// </summary>
		private double niceMinimum;
		private double niceMaximum;
		/// <summary>
		/// Receives all nice-number, origin and tick arithmetic, so different rounding rules can be
		/// swapped in through the constructor.
		/// </summary>
		protected readonly ILinearScaleCalculator calculator;
	
		public LinearScale(ILinearScaleCalculator niceAlg, ITickBuilder ctx) : base(ctx)
		{
			tickNumber = EmbeddedArrays.GetDouble(29);
			calculator = niceAlg;
		}
	
		public override ValueScaleType ScaleType {
			get { return (ValueScaleType)EmbeddedArrays.GetInt(1); }
		}
	
		public override double? _getTickNumber() {
			return tickNumber;
		}
		
		/// <summary>
		/// The calculator snaps the freshly computed bounds only when NeedsRangeUpdate reports
		/// false; the logarithmic scale always snaps.
		/// </summary>
		protected override void ComputeDomainBounds() {
			base.ComputeDomainBounds();
			if(
			!NeedsRangeUpdate())
				UpdateMinMaxFromRange();
		}
	
		protected virtual void UpdateMinMaxFromRange(){IMinMax vr = calculator.calculateMinMax(LowerBound, UpperBound);LowerBound = vr.Minimum.Value;UpperBound = vr.Maximum.Value;}
	
		/// <summary>
		/// Both bounds come from one calculator result, so assigning UpperBound first does not
		/// change the outcome.
		/// </summary>
		protected override void RefreshAxisLayout(){IMinMax vr = calculator.adjustMinMaxByOrigin(LowerBound, UpperBound, _getOrigin());UpperBound = vr.Maximum.Value;LowerBound = vr.Minimum.Value;}
	
		protected void RefreshValueRange() {
			// Each call re-reads the domain through the two nice overrides, so it reflects the
			// current domain and bounds.
			ValueRange = calculator.calculateValueRange(ComputeNiceMinimum(), ComputeNiceMaximum());
		}
	
		/// <summary>
		/// For example, if the base returns -5, niceMinimum is 0 and the domain entry is a real
		/// number, the result is -5. If that entry is null or NaN, niceMinimum is returned whatever
		/// the base computed.
		/// </summary>
		protected override double ComputeNiceMinimum() {
			double? v0 = ArrayExtensions.Get<double?>(_getDomain(), EmbeddedArrays.GetInt(0));
			double ret = base.ComputeNiceMinimum();
			if(
			v0 != null && !NumberUtil.isNaN(v0))
				if(ret < niceMinimum)
					return ret;
			return niceMinimum;
		}
	
		/// <summary>
		/// Mirrors ComputeNiceMinimum: the base result wins only when it exceeds niceMaximum and
		/// the selected domain entry is neither null nor NaN.
		/// </summary>
		protected override double ComputeNiceMaximum() {
			double? v0 = ArrayExtensions.Get<double?>(_getDomain(), EmbeddedArrays.GetInt(1));
			double ret = base.ComputeNiceMaximum();
			if(
			v0 != null && !NumberUtil.isNaN(v0))
				if(ret > niceMaximum)
					return ret;
			return niceMaximum;
		}
		
		/// <summary>
		/// For range 10 and unit 3 this takes ceil(3.33) = 4 and then adds an embedded constant.
		/// </summary>
		private double GetTickCount(double range, double unit) {
			return MathHelper.ceil(range / unit) + EmbeddedArrays.GetDouble(1);
		}
	
		protected virtual double CalculateMajorUnit(double range, double count) {
			return calculator.calculateMajorUnit(range, count);
		}
	
		protected virtual double CalculateNiceMin(double value, double unit) {
			return calculator.calculateNiceMin(value, unit);
		}
	
		protected virtual double CalculateNiceMax(double value, double unit) {
			return calculator.calculateNiceMax(value, unit);
		}
	
		/// <summary>
		/// The empty list is returned unless start, end and both selected domain entries are all
		/// non-null and non-NaN; only then does the calculator build the ticks.
		/// </summary>
		protected virtual List<double> GenerateTicks(double? start, double? end, double unit, double minimumUnit){List<double> ret = new List<double>();if(
			start != null && !NumberUtil.isNaN(start)
			&& end != null && !NumberUtil.isNaN(end)
			) {
			List<double?> domain = _getDomain();
			if(ArrayExtensions.Get<double?>(domain, EmbeddedArrays.GetInt(0)) != null
			&& ArrayExtensions.Get<double?>(domain, EmbeddedArrays.GetInt(1)) != null
			&& !NumberUtil.isNaN(ArrayExtensions.Get<double?>(domain, EmbeddedArrays.GetInt(0)))
			&& !NumberUtil.isNaN(ArrayExtensions.Get<double?>(domain, EmbeddedArrays.GetInt(1)))
			)
		ret = calculator.calculateTicks(start, end, unit, minimumUnit);}return ret;}
		
		/// <summary>
		/// NaN and values at or below an embedded threshold return that threshold directly. Larger
		/// ranges are capped and then reduced to floor(log10(range)) minus a constant, so 250 gives
		/// 2 before the subtraction. The embedded base is raised to that power and rounded.
		/// </summary>
		private double GetMinimumUnit(double range) {
			if(
			range <= EmbeddedArrays.GetDouble(0) || NumberUtil.isNaN(range))
				return EmbeddedArrays.GetDouble(0);
			if(range >= EmbeddedArrays.GetDouble(1))
				range = EmbeddedArrays.GetDouble(1);
			var acu = MathHelper.floor(MathHelper.log(range) / MathHelper.LN10) - EmbeddedArrays.GetDouble(1);
			return MathHelper.Round(MathHelper.pow((double)EmbeddedArrays.GetInt(6), acu), EmbeddedArrays.GetDouble(72));
		}
}
	
internal class LogarithmicScale : AxisBase, ILogarithmicScaleValue, IScale2
{
		/// <summary>
		/// Never null: the constructor seeds it and the setter turns null back into the same
		/// embedded default.
		/// </summary>
		private double? tickNumber;
		private double niceMinimum;
		private double niceMaximum;
		protected readonly double logBase;
		protected readonly ILogScaleCalculator calculator;
	
		/// <summary>
		/// A base equal to the embedded constant throws ChartErrorException carrying the rejected
		/// value, before any field is assigned.
		/// </summary>
		public LogarithmicScale(double logBase, ILogScaleCalculator niceAlg, ITickBuilder ctx) : base(ctx)
		{
			tickNumber = EmbeddedArrays.GetDouble(29);
			if(logBase == EmbeddedArrays.GetDouble(1)) {
				throw new ChartErrorException((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { logBase });
			}
			this.logBase = logBase;
			calculator = niceAlg;
		}
	
		public override ValueScaleType ScaleType {
			get { return (ValueScaleType)EmbeddedArrays.GetInt(2); }
		}
	
		public override double? _getTickNumber() {
			return tickNumber;
		}
	
		/// <summary>
		/// Only a different value triggers MarkDirty, so repeating the current value causes no
		/// relayout.
		/// </summary>
		public override void _setTickNumber(double? value) {
			if(tickNumber != value) {
				tickNumber = value;
				if(tickNumber == null) {
					tickNumber = EmbeddedArrays.GetDouble(29);
				}
				MarkDirty();
			}
		}
	
		/// <summary>
		/// Besides the domain check, the base result must also exceed an embedded lower limit;
		/// otherwise niceMinimum is used.
		/// </summary>
		protected override double ComputeNiceMinimum() {
			double? v0 = ArrayExtensions.Get<double?>(_getDomain(), EmbeddedArrays.GetInt(0));
			double ret = base.ComputeNiceMinimum();
			if(
			v0 != null && !NumberUtil.isNaN(v0))
				if(ret < niceMinimum && ret > EmbeddedArrays.GetDouble(0))
					return ret;
			return niceMinimum;
		}
	
		protected override double ComputeNiceMaximum() {
			double? v0 = ArrayExtensions.Get<double?>(_getDomain(), EmbeddedArrays.GetInt(1));
			double ret = base.ComputeNiceMaximum();
			if(
			v0 != null && !NumberUtil.isNaN(v0))
				if(ret > niceMaximum)
					return ret;
			return niceMaximum;
		}
	
		protected override void ComputeDomainBounds() {
			base.ComputeDomainBounds();
			UpdateMinMaxFromRange();
		}
	
		protected virtual void UpdateMinMaxFromRange(){IMinMax vr = calculator.calculateMinMax(LowerBound, UpperBound);LowerBound = vr.Minimum.Value;UpperBound = vr.Maximum.Value;}
	
		protected override void RefreshAxisLayout(){IMinMax vr = calculator.adjustMinMaxByOrigin(LowerBound, UpperBound, _getOrigin());LowerBound = vr.Minimum.Value;UpperBound = vr.Maximum.Value;}
	
		protected void RefreshValueRange() {
			ValueRange = calculator.calculateValueRange(ComputeNiceMinimum(), ComputeNiceMaximum());
		}
	
		/// <summary>
		/// Rounds using logBase instead of a unit and unwraps the calculator's nullable result.
		/// </summary>
		protected virtual double CalculateNiceMin(double value) {
			return (double)calculator.calculateNiceMin(value, logBase).Value;
		}
	
		protected virtual double CalculateNiceMax(double value) {
			return (double)calculator.calculateNiceMax(value, logBase).Value;
		}
	
		/// <summary>
		/// Major and minor tick helpers both forward logBase so the calculator spaces ticks in that
		/// base.
		/// </summary>
		private List<double> GenerateMajorTicks(double min, double max, double unit) {
			return calculator.generateMajorTicks(min, max, logBase, unit);
		}
	
		private List<double> GenerateMinorTicks(double min, double max, double unit) {
			return calculator.generateMinorTicks(min, max, logBase, unit);
		}
	}
}
