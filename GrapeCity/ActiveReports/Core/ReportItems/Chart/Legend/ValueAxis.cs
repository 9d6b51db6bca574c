/*
 * Computes a linear value axis whose bounds, units, ticks and labels come from an injected
 * interval calculator. Bounds from the base domain pass through calculateMinMax, and
 * RefreshAxisLayout later adjusts them by the origin. Recalculate fixes the major and minor units,
 * then regenerates the tick and label lists and the value range. ticks and _dataTicks call
 * _refresh before returning their cached lists.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ValueAxis : AxisBase, IDataTicksScale, IScale2
	{
		/// <summary>
		/// Receives this axis whenever the data tick list is replaced; may be null.
		/// </summary>
		private readonly ScaleCallback callback;

		private List<double> labelValues;

		/// <summary>
		/// Starts empty so the first comparison in UpdateDataTicks has a list to check.
		/// </summary>
		private List<double> dataTicks;

		protected readonly IIntervalScaleCalculator calculator;

		public ValueAxis(IIntervalScaleCalculator linearBaseImpl, ITickBuilder axis, ScaleCallback _callback)
			: base(axis)
		{
			dataTicks = new List<double>();
			calculator = linearBaseImpl;
			callback = _callback;
		}

		public override ValueScaleType ScaleType
		{
			get
			{
				return ValueScaleType.Linear;
			}
		}

		public override double? _getTickNumber()
		{
			// UpperBound 4.7 gives floor 4 plus 1, so 5.
			return MathHelper.floor(UpperBound) + 1.0;
		}

		public override void _setTickNumber(double? value)
		{
		}

		protected override void ComputeDomainBounds()
		{
			base.ComputeDomainBounds();
			List<double?> domain = _getDomain();
			double? min = ArrayExtensions.Get<double?>(domain, 0);
			double? max = ArrayExtensions.Get<double?>(domain, 1);
			// Fallback applies only when both ends are NaN or both are null; a single missing end
			// is kept.
			if (NumberUtil.isNaN(min) && NumberUtil.isNaN(max) || !min.HasValue && !max.HasValue)
			{
				min = EmbeddedArrays.GetDouble(62);
				max = EmbeddedArrays.GetDouble(27);
			}
			LowerBound = min.Value;
			UpperBound = max.Value;
			ApplyCustomMinMax();
		}

		protected virtual void ApplyCustomMinMax()
		{
			IMinMax minMax = calculator.calculateMinMax(LowerBound, UpperBound);
			LowerBound = minMax.Minimum.Value;
			UpperBound = minMax.Maximum.Value;
		}

		protected override void RefreshAxisLayout()
		{
			IMinMax minMax = calculator.adjustMinMaxByOrigin(LowerBound, UpperBound, _getOrigin());
			LowerBound = minMax.Minimum.Value;
			UpperBound = minMax.Maximum.Value;
		}

		protected void UpdateValueRange()
		{
			ValueRange = calculator.calculateValueRange(ComputeNiceMinimum(), ComputeNiceMaximum());
		}

		public override List<double> ticks()
		{
			_refresh();
			return labelValues;
		}

		public List<double> _dataTicks()
		{
			_refresh();
			return dataTicks;
		}

		protected override void Recalculate()
		{
			base.Recalculate();
			// NaN marks an unset user unit, so the calculator derives one from the current bounds.
			if (!NumberUtil.isNaN(_getMajorUnit()))
			{
				_setActualMajorUnit(_getMajorUnit());
			}
			else
			{
				double value = calculator.calculateMajorUnit(LowerBound, UpperBound);
				_setActualMajorUnit(value);
			}
			if (!NumberUtil.isNaN(_getMinorUnit()))
			{
				_setActualMinorUnit(_getMinorUnit());
			}
			else
			{
				// With no explicit minor unit, it is the actual major unit scaled by a constant.
				_setActualMinorUnit(_getActualMajorUnit() * EmbeddedArrays.GetDouble(27));
			}
			// Units must be set first because tick generation reads the actual major and minor
			// units.
			AdjustTicks();
			UpdateValueRange();
		}

		protected virtual void AdjustTicks()
		{
			double value2 = LowerBound;
			double value = UpperBound;
			UpdateMajorMinorTicks(value2, value);
			UpdateDataTicks(value2, value);
		}

		protected void UpdateDataTicks(double? startValue, double? endValue)
		{
			if (startValue != null && endValue != null && !NumberUtil.isNaN(startValue) && !NumberUtil.isNaN(endValue))
			{
				// Step 1 from the rounded start to the floored end, so bounds 0.6 and 3.9 reach
				// the calculator as 1 and 3.
				List<double> list = calculator.generateMajorTicks(MathHelper.round(startValue), MathHelper.floor(endValue), 1.0);
				// The callback fires only when the list actually differs.
				if (dataTicks.Count != list.Count || !NullableDoubleEqualityComparer._numberArrayEqualityComparer._equalsWith(dataTicks, list))
				{
					SetDataTicks(list);
				}
			}
			else
			{
				// Invalid bounds clear the list without calling the callback.
				dataTicks = new List<double>();
			}
		}

		private void SetDataTicks(List<double> ticks)
		{
			dataTicks = ticks;
			if (callback != null)
			{
				callback(this);
			}
		}

		protected void UpdateMajorMinorTicks(double? start, double? end)
		{
			if (start == null || end == null || NumberUtil.isNaN(start) || NumberUtil.isNaN(end))
			{
				return;
			}
			List<double> list = calculator.generateMajorTicks(MathHelper.round(start), MathHelper.floor(end), _getActualMajorUnit());
			if (!ChartGeometryHelper.AreSequencesEqual(list, _getMajorTicks()))
			{
				_setMajorTicks(list);
			}
			// Minor ticks span the nice bounds rather than start and end, and are replaced on
			// every call.
			List<double> minorTicks = calculator.generateMinorTicks(ComputeNiceMinimum(), ComputeNiceMaximum(), _getActualMajorUnit(), _getActualMinorUnit());
			List<double> list2 = calculator.generateLabels(start.Value, end.Value, _getActualMajorUnit());
			_setMinorTicks(minorTicks);
			if (!ChartGeometryHelper.AreSequencesEqual(list2, labelValues))
			{
				labelValues = list2;
				// New labels discard the cached tick value models.
				tickValueModels = new List<ITickValue>();
			}
		}
	}
}
