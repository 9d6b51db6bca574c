/*
 * Collects the chart dimensions that feed one scale, works out the scale type, keeps cached
 * min/max domains, and maps numeric scale positions back to chart values, label keys, label
 * formats and token values. Dimensions come in through _applyDimension and
 * _applyHierarchicalDimension, and overlay ranges through _applyOverlayDomain. Both domains are
 * computed lazily by their getters. Applying a dimension or an overlay range clears the matching
 * cache, so the next getter recomputes it. Lookups walk dimensions in GetOrderedDimensions order
 * and return on the first match.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DimensionScale : IAxisDataModel, IDimensionApplier
	{
		/// <summary>
		/// A non-null valueScaleType fixes the scale type. When it is null, the type is resolved
		/// from the current dimensions on every _getValueScaleType call. ascendingDimension chooses
		/// the lookup order.
		/// </summary>
		public DimensionScale(List<IAliasedFieldDefinition> fieldDefinitions, ValueScaleType? valueScaleType = default(ValueScaleType?), IAscendingDimension ascendingDimension = null)
		{
			_dimensions = new List<IDimension>();
			_valueScaleType = valueScaleType;
			_ascendingDimension = ascendingDimension;
			_fieldDefinitions = fieldDefinitions;
			_hierarchicalDimensions = new List<IDimension>();
			_overlayDomains = new List<IMinMax>();
			_domain = null;
			_overlayDomain = null;
		}

		/// <summary>
		/// Dimensions without an encoding definition are skipped. The precedence is Linear, then
		/// Logarithmic, then Time, then Ordinal. For example, one Time and one Linear dimension
		/// give Linear, and one Time and one Ordinal give Time. With no encoded dimensions the
		/// result falls back to Linear.
		/// </summary>
		protected ValueScaleType ResolveValueScaleType(List<IDimension> dimensions)
		{
			var hasOrdinal = false;
			var hasLinear = false;
			var hasLogarithmic = false;
			var hasTime = false;
			foreach (var dimension in dimensions)
			{
				if (dimension._getDefinition()._getEncodingDefinition() is null)
				{
					continue;
				}
				var scaleType = dimension._getDefinition()._getDefaultScaleType();
				if (scaleType != ValueScaleType.Ordinal)
				{
					if (scaleType == ValueScaleType.Logarithmic)
					{
						hasLogarithmic = true;
					}
					else if (scaleType == ValueScaleType.Time)
					{
						hasTime = true;
					}
					else if (scaleType == ValueScaleType.Linear)
					{
						hasLinear = true;
					}
				}
				else
				{
					hasOrdinal = true;
				}
			}
			if (hasLinear)
			{
				return ValueScaleType.Linear;
			}
			if (hasLogarithmic)
			{
				return ValueScaleType.Logarithmic;
			}
			if (hasTime)
			{
				return ValueScaleType.Time;
			}
			if (hasOrdinal)
			{
				return ValueScaleType.Ordinal;
			}
			return ValueScaleType.Linear;
		}

		/// <summary>
		/// Merges each dimension's domain into the smallest minimum and largest maximum, ignoring
		/// null bounds. For example, [2,5] and [null,9] give [2,9]. An empty dimension list gives a
		/// range with both bounds null.
		/// </summary>
		private IMinMax CalculateDomain()
		{
			double? minimum = null;
			double? maximum = null;
			foreach (var dimension in _dimensions)
			{
				var domain = DomainCalculator._calculateDomain(dimension);
				var domainMinimum = domain.Minimum;
				if (domainMinimum.HasValue && (!minimum.HasValue || domainMinimum < minimum))
				{
					minimum = domain.Minimum;
				}
				var domainMaximum = domain.Maximum;
				if (domainMaximum.HasValue && (!maximum.HasValue || domainMaximum > maximum))
				{
					maximum = domain.Maximum;
				}
			}
			return new AxisRange(minimum, maximum);
		}

		/// <summary>
		/// Lifted comparisons against null are false. A null bound is therefore kept only while
		/// nothing is held yet, and any later non-null bound replaces it.
		/// </summary>
		private IMinMax CalculateOverlayDomain(List<IMinMax> domains)
		{
			double? minimum = null;
			double? maximum = null;
			foreach (var domain in domains)
			{
				var domainMinimum = domain.Minimum;
				var domainMaximum = domain.Maximum;
				if (!minimum.HasValue || domainMinimum < minimum)
				{
					minimum = domainMinimum;
				}
				if (!maximum.HasValue || domainMaximum > maximum)
				{
					maximum = domainMaximum;
				}
			}
			return new AxisRange(minimum, maximum);
		}

		/// <summary>
		/// Time scales always yield a date. Ordinal scales yield the raw value of the first
		/// dimension value equal to a, or null. Other scales yield a date only when a non-ordinal
		/// dimension has a date field that is not aggregated; otherwise they yield the number
		/// itself.
		/// </summary>
		public ChartValue _getDimensionValue(double a)
		{
			var scaleType = _getValueScaleType();
			if (scaleType == ValueScaleType.Time)
			{
				return (ChartValue)new ScriptDate(a, (TimeZoneInfo)null);
			}
			if (scaleType == ValueScaleType.Ordinal)
			{
				foreach (var dimension in GetOrderedDimensions())
				{
					foreach (var dimensionValue in dimension._dimensionValues())
					{
						if (dimensionValue._value() == a)
						{
							var rawValue = dimensionValue.rawValue;
							if (rawValue != null)
							{
								return rawValue;
							}
						}
					}
				}
				return null;
			}
			ChartValue result = null;
			foreach (var dimension in GetOrderedDimensions())
			{
				// The null-conditional lets dimensions without a definition through this test, and
				// the next check skips them.
				if (dimension._getDefinition()?._getDefaultScaleType() == ValueScaleType.Ordinal)
				{
					continue;
				}
				var definition = dimension._getDefinition();
				if (definition is null)
				{
					continue;
				}
				foreach (var fieldDefinition in definition._getDataFieldDefinitions())
				{
					if (fieldDefinition != null && fieldDefinition._getDataField() is IDateDataField)
					{
						var encoding = definition._getEncodingDefinition();
						if (encoding is IValueFieldEncoding valueEncoding)
						{
							var aggregate = valueEncoding._aggregate;
							// A non-default aggregate stops the date conversion, and the search
							// moves on to the next field.
							if (!aggregate.HasValue || aggregate == default(Aggregate))
							{
								result = (ChartValue)new ScriptDate(a, (TimeZoneInfo)null);
							}
						}
						else if (!(encoding is IXDataFieldEncoding))
						{
							result = (ChartValue)new ScriptDate(a, (TimeZoneInfo)null);
						}
					}
					if (result != null)
					{
						break;
					}
				}
				if (result != null)
				{
					return result;
				}
			}
			return result ?? (ChartValue)a;
		}

		/// <summary>
		/// Insertion order applies only when the ascending flag is set. Otherwise the list is
		/// reversed, so later-applied dimensions are searched first.
		/// </summary>
		protected List<IDimension> GetOrderedDimensions()
		{
			if (_ascendingDimension != null && _ascendingDimension.isAscendingDimension)
			{
				return ArrayExtensions.asArray(ArrayExtensions.slice(_dimensions));
			}
			return ArrayExtensions.asArray(ArrayExtensions.reverse(ArrayExtensions.slice(_dimensions)));
		}

		protected List<IDimension> GetHierarchicalDimensions()
		{
			return ArrayExtensions.asArray(ArrayExtensions.slice(_hierarchicalDimensions));
		}

		/// <summary>
		/// Clears the domain cache but not the overlay domain cache.
		/// </summary>
		public void _reset()
		{
			_dimensions = new List<IDimension>();
			_hierarchicalDimensions = new List<IDimension>();
			_overlayDomains = new List<IMinMax>();
			_domain = null;
		}

		public ValueScaleType _getValueScaleType()
		{
			if (!_valueScaleType.HasValue)
			{
				return ResolveValueScaleType(_dimensions);
			}
			return _valueScaleType.Value;
		}

		public IDimension[] _getDimensions()
		{
			return ArrayExtensions.toArray(ArrayExtensions.slice(_dimensions));
		}

		/// <summary>
		/// Duplicates are ignored, but the domain cache is still cleared.
		/// </summary>
		public void _applyDimension(IDimension a)
		{
			if (ArrayExtensions.indexOf(_dimensions, a) < 0)
			{
				ArrayExtensions.Append(_dimensions, new IDimension[] { a });
			}
			_domain = null;
		}

		/// <summary>
		/// Hierarchical dimensions take no part in CalculateDomain, so no cache is cleared here.
		/// </summary>
		public void _applyHierarchicalDimension(IDimension a)
		{
			if (ArrayExtensions.indexOf(_hierarchicalDimensions, a) < 0)
			{
				ArrayExtensions.Append(_hierarchicalDimensions, new IDimension[] { a });
			}
		}

		public IMinMax _getDomain()
		{
			if (_domain is null)
			{
				_domain = CalculateDomain();
			}
			return _domain;
		}

		public void _applyOverlayDomain(IMinMax a)
		{
			if (ArrayExtensions.indexOf(_overlayDomains, a) < 0)
			{
				ArrayExtensions.Append(_overlayDomains, new IMinMax[] { a });
			}
			_overlayDomain = null;
		}

		public IMinMax _getOverlayDomain()
		{
			if (_overlayDomain is null)
			{
				_overlayDomain = CalculateOverlayDomain(_overlayDomains);
			}
			return _overlayDomain;
		}

		/// <summary>
		/// Without an encoding definition that has an aggregate, no token value can be produced and
		/// the method returns null.
		/// </summary>
		public ChartValue _getTokenValue(string a, List<ChartValue> b)
		{
			Aggregate? aggregate = null;
			var definition = EncodingDefinitionLookup._getTokenContentEncodingDefinition(a, _fieldDefinitions);
			if (!(definition is null))
			{
				aggregate = definition._aggregate;
			}
			if (!aggregate.HasValue)
			{
				return null;
			}
			// Hierarchical dimensions are appended after the ordered ones, so ordinary dimensions
			// are matched first.
			var buffer = new DimensionBuffer { Dimensions = GetOrderedDimensions() };
			ArrayExtensions.forEach<IDimension>(GetHierarchicalDimensions(), buffer.AddDimension);
			foreach (var dimension in buffer.Dimensions)
			{
				foreach (var dimensionValue in dimension._dimensionValues())
				{
					if (DataValueEqualityProvider._dataValueTypeArrayEqualityComparer._equalsWith(dimensionValue.Keys, b))
					{
						// Only a non-null token value ends the search; a matching value that
						// returns null lets later dimensions be tried.
						var tokenValue = dimensionValue._getTokenValue(definition._getFieldDefinition()._getFieldName(), aggregate.Value);
						if (tokenValue != null)
						{
							return tokenValue;
						}
					}
				}
			}
			return null;
		}

		/// <summary>
		/// Equality goes through the nullable number comparer. When nothing matches, the method
		/// returns an empty list rather than null.
		/// </summary>
		public List<ChartValue> _getLabelKeys(double a)
		{
			foreach (var dimension in GetOrderedDimensions())
			{
				foreach (var dimensionValue in dimension._dimensionValues())
				{
					if (NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a, dimensionValue._value()))
					{
						return dimensionValue.Keys;
					}
				}
			}
			return new List<ChartValue>();
		}

		public string _getLabelFormat(List<ChartValue> a)
		{
			foreach (var dimension in GetOrderedDimensions())
			{
				var definition = dimension._getDefinition();
				if (definition is null)
				{
					continue;
				}
				// Empty keys take the first data field format of the first dimension that has any
				// data fields.
				if (a.Count == 0)
				{
					var fieldDefinitions = definition._getDataFieldDefinitions();
					if (fieldDefinitions.Length > 0)
					{
						return fieldDefinitions[0]._format;
					}
					continue;
				}
				var lastIndex = a.Count - 1;
				// Filtered encodings pick a field counted from the end by key depth. For example,
				// fields [A,B,C] with two keys give lastIndex 1 and field B. When the depth
				// exceeds the field count, the next dimension is tried.
				if (definition._getEncodingDefinition() is IFilteredDefinition)
				{
					var reversed = ArrayExtensions.reverse(ArrayExtensions.slice(definition._getDataFieldDefinitions()));
					if (lastIndex >= reversed.Count)
					{
						continue;
					}
					return ArrayExtensions.Get(reversed, lastIndex)._format;
				}
				foreach (var dimensionValue in dimension._dimensionValues())
				{
					if (DataValueEqualityProvider._dataValueTypeArrayEqualityComparer._equalsWith(dimensionValue.Keys, a))
					{
						var fieldDefinitions = definition._getDataFieldDefinitions();
						if (fieldDefinitions.Length > 0)
						{
							return fieldDefinitions[0]._format;
						}
					}
				}
			}
			return null;
		}

		/// <summary>
		/// Holds the applied dimensions in insertion order. _reset replaces this list.
		/// </summary>
		private List<IDimension> _dimensions;
		private List<IDimension> _hierarchicalDimensions;
		private List<IMinMax> _overlayDomains;
		private readonly List<IAliasedFieldDefinition> _fieldDefinitions;
		/// <summary>
		/// When null, the scale type is resolved from _dimensions on demand.
		/// </summary>
		private readonly ValueScaleType? _valueScaleType;
		private readonly IAscendingDimension _ascendingDimension;
		/// <summary>
		/// Null means stale. It is recomputed by _getDomain, and _getOverlayDomain does the same
		/// for _overlayDomain.
		/// </summary>
		private IMinMax _domain;
		private IMinMax _overlayDomain;

		/// <summary>
		/// Holds the target list so that AddDimension can be passed as the forEach callback, which
		/// appends into the list it holds.
		/// </summary>
		private sealed class DimensionBuffer
		{
			public List<IDimension> Dimensions;

			public DimensionBuffer()
			{
			}

			internal void AddDimension(IDimension dimension)
			{
				ArrayExtensions.Append(Dimensions, new IDimension[] { dimension });
			}
		}
	}
}
