/*
 * Adapts an optional scale object to the axis scale model by forwarding bounds, units, range,
 * padding, direction and tick queries to it. Value getters return null while no scale is set, and
 * the padding and base value calls only reach padded or date scales. Range, reversal, tick number
 * and tick list calls use the scale directly, so they need a scale to be set.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AxisScaleWrapper : IAxisScaleModel
	{
		private IScale2 _scaleInstance;
		public IScale2 _scale
		{
			get { return _scaleInstance; }
			set { _scaleInstance = value; }
		}

		public double? _minimum
		{
			get
			{
				// The property is read once into a local, so the null check and the call see the
				// same scale.
				var scale = _scale;
				if (scale != null)
					return scale.niceMin();
				else
					return null;
			}
		}
		public double? _maximum
		{
			get
			{
				var scale = _scale;
				if (scale != null)
					return scale.niceMax();
				else
					return null;
			}
		}
		public double? _majorUnit
		{
			get
			{
				var scale = _scale;
				if (scale != null)
					return scale._getActualMajorUnit();
				else
					return null;
			}
		}
		public double? _minorUnit
		{
			get
			{
				var scale = _scale;
				if (scale != null)
					return scale._getActualMinorUnit();
				else
					return null;
			}
		}

		public double? _value(double? value)
		{
			var scale = _scale;
			if (scale != null)
				return scale.value(value);
			else
				return null;
		}

		public double? _getActualValue(double value)
		{
			var scale = _scale;
			if (scale != null)
				return scale._getActualValue(value);
			else
				return null;
		}

		/// <summary>
		/// Only date scales have a base value; any other scale, or no scale, gives null.
		/// </summary>
		public double? _getBaseValue()
		{
			var scale = _scale;
			if (scale is IDateScale)
				return ((IDateScale)scale)._getBaseValue();
			else
				return null;
		}

		/// <summary>
		/// Unlike the getters above, this dereferences the scale without a check, so _hasScale must
		/// be true first.
		/// </summary>
		public List<double> _getRange()
		{
			return _scale._getRange();
		}

		public void _setRange(List<double> range)
		{
			_scale._setRange(range);
		}

		public void _internalSetRange(List<double> range)
		{
			_scale._internalSetRange(range);
		}

		public List<double> _getRangePadding()
		{
			var scale = _scale;
			if (scale is IPaddedScale)
				return ((IPaddedScale)scale)._getRangePadding();
			else
				return null;
		}

		/// <summary>
		/// Does nothing when the scale does not support padding.
		/// </summary>
		public void _setRangePadding(List<double> rangePadding)
		{
			var scale = _scale;
			if (scale is IPaddedScale)
				((IPaddedScale)scale)._setRangePadding(rangePadding);
		}

		public List<double> _getDomainPadding()
		{
			var scale = _scale;
			if (scale is IPaddedScale)
				return ((IPaddedScale)scale)._getDomainPadding();
			else
				return null;
		}

		public void _setDomainPadding(List<double> domainPadding)
		{
			var scale = _scale;
			if (scale is IPaddedScale)
				((IPaddedScale)scale)._setDomainPadding(domainPadding);
		}

		public bool _getReversed()
		{
			return _scale._getReversed();
		}

		public void _setReversed(bool reversed)
		{
			_scale._setReversed(reversed);
		}

		public double? _getTickNumber()
		{
			return _scale._getTickNumber();
		}

		public void _setTickNumber(double? tickNumber)
		{
			_scale._setTickNumber(tickNumber);
		}

		public List<double> _ticks()
		{
			return _scale._getMajorTicks();
		}

		/// <summary>
		/// Lets callers check the precondition of the unguarded members before they use them.
		/// </summary>
		public bool _hasScale()
		{
			return _scale != null;
		}

		public List<ITickValue> _majorTickValueModels()
		{
			return _scale._majorTickValueModels();
		}
	}
}
