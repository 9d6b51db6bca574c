using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Represent an abstraction for a series of data called a point, which follows the coordinates 
	/// of a cartesian (x/y) system. This data abstraction also helps identify the category 
	/// in a more relational, coherent way.
	/// </summary>
	internal abstract class CartesianPointBase : DataPointBase, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2, IChartItem2
	{
		private readonly CartesianGroupData groupData;
		// can be null if the group uses top level series definitions
		private readonly IGroupingKeyDefinition detailKey; //the key
		private readonly IDimensionValue xDimensionValue; //the x

		public CartesianPointBase(CartesianGroupData group, IDataSlice query, IDimensionValue xValue, IGroupingKeyDefinition valueValue, Dictionary<string, ChartValue> item, BucketDictionary<string, ChartValue> grandParentItem = null) : base(query, item, grandParentItem)
		{
			groupData = group;
			xDimensionValue = xValue;
			detailKey = valueValue;
		}

		public CartesianGroupData _getCartesianGroupData()
		{
			return groupData;
		}

        public abstract List<IDimensionValue> _yValues();
        public abstract double? _value();

        public IDimensionValue _xValue()
		{
			return xDimensionValue;
		}

        public IGroupingKeyDefinition _detailValue()
		{
			return detailKey;
		}

		protected override void __neff8cf1c8c7be4f5905ec17b(bool exclude)
		{
			var xAxis = _getCartesianGroupData().GetXAxis();
			
			UpdateAxisValue(xAxis, xDimensionValue, exclude);

			var yAxis = _getCartesianGroupData().GetYAxis();
			foreach(var yVal in _yValues())
			{
				UpdateAxisValue(yAxis, yVal, exclude);
			}
		}

		private void UpdateAxisValue(IDimension axis, IDimensionValue dimensionValue, bool exclude)
		{
			if (axis._getDefinition()._getEncodingDefinition() == null)
			{
				return;
			}
			if (axis._getDefinition()._getDefaultScaleType() != AxisScaleType.Ordinal)
			{
				if (exclude)
				{
					axis._removeValue(dimensionValue);
				}
				else
				{
					axis._addValue(dimensionValue);
				}
			}
		}

		//Can be null because x values cna be null
		protected virtual void WriteEncodingValues()
		{
			if (xDimensionValue != null)
			{
				var definition = _getCartesianGroupData()._getCartesianPlotData()._getCartesianPlotDefinition();
				var valueEncodings = definition._getGenericEncodingsDefinition()._getValueEncodingDefinitions();
				var dimensionColumns =
					definition._getGenericEncodingsDefinition()._getCartesianCategoryEncodingDefinition();
				if (dimensionColumns != null)
				{
					//a category encoding exists, so this is a dimension based series
					var groupField = ArrayExtensions.Get(dimensionColumns._dataFieldDefinitions, 0)._getFieldName();
					GetItems()[groupField] = xDimensionValue.rawValue;
				}
				else if (valueEncodings != null && valueEncodings.Length > 0)
				{
					foreach (var valueEncoding in valueEncodings)
					{
						if (valueEncoding is IXFieldEncoding)
						{
							var xFieldDefinition = ((IXFieldEncoding) valueEncoding)._getXFieldEncodingDefinition();
							if (xFieldDefinition != null)
							{
								GetItems()[xFieldDefinition._getXDataFieldDefinition()._getFieldName()] = xDimensionValue.rawValue;
							}
						}
					}
				}
			}
		}

		public ChartValue detail => detailKey?._key();

		public string valueDefinition => _getCartesianGroupData()._yValueDefinition()._getIdentifier();

		public override IInterfaceQueryable queryInterface(string name)
		{
			if (name == BitHelper.f("bst`oqcf|.uaevsjjvbclj"))
			{
				return this;
			}
			return base.queryInterface(name);
		}
	}
}
