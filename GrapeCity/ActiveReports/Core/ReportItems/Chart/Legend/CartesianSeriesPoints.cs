/*
 * Models the points of a cartesian chart series. There are category-keyed and plain points that
 * hold one y value or a lower/upper range, an x-dimension base with an x-y value point, a series
 * container that holds point data, and a bar view that caches a rectangle for animation
 * comparison. Each point constructor stores its dimension values, caches their numbers as nullable
 * doubles, then calls WriteEncodingValues. That method runs the base's writes first, then copies
 * the raw y or range values into the item dictionary, keyed by field names from the group data's y
 * encoding. Setters change both the cached number and the dimension value, while the _update
 * methods change only the dimension value.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
internal class CategoryYPoint : CategoryPointBase, BarSeriesModel, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IYValueAccess, IChartItem2, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2
{
/// <summary>
/// Y dimension value: the source of the raw `value` property and of the encoding write; numeric
/// reads use the cached __value instead.
/// </summary>
private IDimensionValue __yValue;
/// <summary>
/// Numeric y cached at construction; it drifts from __yValue after _updateDimensionValue, which
/// leaves it untouched.
/// </summary>
private double ?__value;
public CategoryYPoint(CartesianGroupData groupData, IDataSlice dataSlice, IDimensionValue categoryValue, IDimensionValue yValue, IGroupingKeyDefinition detailValueDefinition, Dictionary<string, ChartValue> pointChartData, BucketDictionary<string, ChartValue> pointClassData = null)
  : base(groupData, dataSlice, categoryValue, detailValueDefinition, pointChartData, pointClassData)
{
	__yValue = yValue;
	// yValue must be non-null here because _value() is called on it, even though later methods
	// null-check __yValue.
	__value = yValue._value();
	// Runs after the fields are assigned, because the override reads __yValue.rawValue.
	WriteEncodingValues();
}
	public override List<IDimensionValue> _yValues()
	{
		return new List<IDimensionValue>(){__yValue};
	}
	public override double ?_value()
	{
		return __value;
	}
	public double ?_getValue()
	{
		return __value;
	}
	/// <summary>
	/// Keeps the cache and the dimension value in step; null is accepted and makes _value() report
	/// a missing point.
	/// </summary>
	public void _setYValue(double ?yValue)
	{
		__value = yValue;
		if(__yValue != null){
			__yValue._updatevalue(yValue);
		}
	}
	/// <summary>
	/// Changes only the dimension value, so _value() and _getValue() keep returning the previously
	/// cached number.
	/// </summary>
	public void _updateDimensionValue(double ?value)
	{
		if(__yValue != null){
			__yValue._updatevalue(value);
		}
	}
	protected override void WriteEncodingValues()
	{
		base.WriteEncodingValues();
		IFilterableEncoding yValueDefinition = _getCartesianGroupData()._yValueDefinition();
		if(yValueDefinition == null)
		{
			return;
		}
		// Only a single-value field encoding is written; any other encoding type, such as a range,
		// adds nothing here.
		IValueFieldEncoding valueFieldEncoding = yValueDefinition as IValueFieldEncoding;
		if(valueFieldEncoding != null)
		{
			DictionaryExtensions.@set(GetItems(), valueFieldEncoding._fieldDefinition._getFieldName(), __yValue.rawValue);
		}
	}
/// <summary>
/// Raw chart value of y, not the cached double, so it reflects _updateDimensionValue calls.
/// </summary>
public ChartValue value
{get
{
	return __yValue.rawValue;
}}
}
/// <summary>
/// Adds category access on top of CartesianPointBase; the same category value is also passed to the
/// base as the point's x value.
/// </summary>
internal abstract class CategoryPointBase : CartesianPointBase, ICategoryPoint, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IBoundedPoint, IFormatted, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2
{
private IDimensionValue __categoryValue;
public CategoryPointBase(CartesianGroupData groupData, IDataSlice dataSlice, IDimensionValue categoryValue, IGroupingKeyDefinition detailValueDefinition, Dictionary<string, ChartValue> pointChartData, BucketDictionary<string, ChartValue> pointClassData = null)
  : base(groupData, dataSlice, categoryValue, detailValueDefinition, pointChartData, pointClassData)
{
	__categoryValue = categoryValue;
}
	public IDimensionValue _getCategoryDimensionValue()
	{
		return __categoryValue;
	}
public List<ChartValue> hierarchicalKeys
{get
{
	// Keys are exposed only when the x encoding spans multiple fields; for a single-field encoding
	// this returns null even if the category has keys.
	if(_getCartesianGroupData()._xEncodingDefinition() is IMultiFieldDefinition)
	{
		return __categoryValue.Keys;
	}
	return null;
}}
public ChartValue dimension
{get
{
	return __categoryValue.rawValue;
}}
}
internal class CategoryRangePoint : CategoryPointBase, IRangePoint, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IRangeDisplay, IChartItem2, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2
{
/// <summary>
/// Lower and upper dimension values supply the raw `lower`/`upper` properties and the encoding
/// writes.
/// </summary>
private IDimensionValue __lowerValue;
private IDimensionValue __upperValue;
/// <summary>
/// Cached numeric bounds, changed by _setLower/_setUpper but not by the _update methods.
/// </summary>
private double ?__lower;
private double ?__upper;
public CategoryRangePoint(CartesianGroupData groupData, IDataSlice dataSlice, IDimensionValue categoryValue, IDimensionValue lowerValue, IDimensionValue upperValue, IGroupingKeyDefinition detailValueDefinition, Dictionary<string, ChartValue> pointChartData, BucketDictionary<string, ChartValue> pointClassData = null)
  : base(groupData, dataSlice, categoryValue, detailValueDefinition, pointChartData, pointClassData)
{
	__lowerValue = lowerValue;
	__upperValue = upperValue;
	// Both bound dimension values must be non-null at construction, since _value() is called on
	// each.
	__lower = __lowerValue._value();
	__upper = __upperValue._value();
	WriteEncodingValues();
}
	/// <summary>
	/// Lower first, then upper, so callers can rely on that order.
	/// </summary>
	public override List<IDimensionValue> _yValues()
	{
		return new List<IDimensionValue>(){__lowerValue, __upperValue};
	}
	/// <summary>
	/// Returns the span with a missing bound read as 0: lower 2, upper 7 gives 5; lower null, upper
	/// 5 gives 5; both null gives 0. It never returns null, so range points never count as null in
	/// CartesianSeriesPoint._containsNull.
	/// </summary>
	public override double ?_value()
	{
		double upper = __upper.HasValue ? __upper.Value : 0;
		double lower = __lower.HasValue ? __lower.Value : 0;
		return upper - lower;
	}
	public double ?_getLower()
	{
		return __lower;
	}
	public void _setLower(double ?lower)
	{
		__lower = lower;
		if(__lowerValue != null){
			__lowerValue._updatevalue(lower);
		}
	}
	public double ?_getUpper()
	{
		return __upper;
	}
	public void _setUpper(double ?upper)
	{
		__upper = upper;
		if(__upperValue != null){
			__upperValue._updatevalue(upper);
		}
	}
	/// <summary>
	/// Changes only the dimension value; __upper and therefore _value() stay as they were.
	/// </summary>
	public void _updateUpperDimensionValue(double ?value)
	{
		if(__upperValue != null){
			__upperValue._updatevalue(value);
		}
	}
	public void _updateLowerDimensionValue(double ?value)
	{
		if(__lowerValue != null){
			__lowerValue._updatevalue(value);
		}
	}
	protected override void WriteEncodingValues()
	{
		base.WriteEncodingValues();
		IFilterableEncoding yValueDefinition = _getCartesianGroupData()._yValueDefinition();
		if(yValueDefinition == null)
		{
			return;
		}
		// Only a range encoding is written, with lower and upper each stored under its own field
		// name.
		IRangeFieldEncoding rangeFieldEncoding = yValueDefinition as IRangeFieldEncoding;
		if(rangeFieldEncoding != null)
		{
			Dictionary<string, ChartValue> items = GetItems();
			DictionaryExtensions.@set(items, rangeFieldEncoding._lowerFieldDefinition._getFieldName(), __lowerValue.rawValue);
			DictionaryExtensions.@set(items, rangeFieldEncoding._upperFieldDefinition._getFieldName(), __upperValue.rawValue);
		}
	}
public ChartValue lower
{get
{
	return __lowerValue.rawValue;
}}
public ChartValue upper
{get
{
	return __upperValue.rawValue;
}}
}
/// <summary>
/// Same single-y behaviour as CategoryYPoint, but derived straight from CartesianPointBase, so it
/// has no category accessors.
/// </summary>
internal class PlainYPoint : CartesianPointBase, BarSeriesModel, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IYValueAccess, IChartItem2, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2
{
private IDimensionValue __yValue;
private double ?__value;
public PlainYPoint(CartesianGroupData groupData, IDataSlice dataSlice, IDimensionValue xValue, IDimensionValue yValue, IGroupingKeyDefinition detailValueDefinition, Dictionary<string, ChartValue> pointChartData, BucketDictionary<string, ChartValue> pointClassData = null)
  : base(groupData, dataSlice, xValue, detailValueDefinition, pointChartData, pointClassData)
{
	__yValue = yValue;
	__value = yValue._value();
	WriteEncodingValues();
}
	public override List<IDimensionValue> _yValues()
	{
		return new List<IDimensionValue>(){__yValue};
	}
	public override double ?_value()
	{
		return __value;
	}
	public double ?_getValue()
	{
		return __value;
	}
	public void _setYValue(double ?yValue)
	{
		__value = yValue;
		if(__yValue != null){
			__yValue._updatevalue(yValue);
		}
	}
	public void _updateDimensionValue(double ?value)
	{
		if(__yValue != null){
			__yValue._updatevalue(value);
		}
	}
	protected override void WriteEncodingValues()
	{
		base.WriteEncodingValues();
		IFilterableEncoding yValueDefinition = _getCartesianGroupData()._yValueDefinition();
		if(yValueDefinition == null)
		{
			return;
		}
		IValueFieldEncoding valueFieldEncoding = yValueDefinition as IValueFieldEncoding;
		if(valueFieldEncoding != null)
		{
			DictionaryExtensions.@set(GetItems(), valueFieldEncoding._fieldDefinition._getFieldName(), __yValue.rawValue);
		}
	}
public ChartValue value
{get
{
	return __yValue.rawValue;
}}
}
/// <summary>
/// Same range behaviour as CategoryRangePoint, without the category accessors.
/// </summary>
internal class PlainRangePoint : CartesianPointBase, IRangePoint, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IRangeDisplay, IChartItem2, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2
{
private IDimensionValue __lowerValue;
private IDimensionValue __upperValue;
private double ?__lower;
private double ?__upper;
public PlainRangePoint(CartesianGroupData groupData, IDataSlice dataSlice, IDimensionValue xValue, IDimensionValue lowerValue, IDimensionValue upperValue, IGroupingKeyDefinition detailValueDefinition, Dictionary<string, ChartValue> pointChartData, BucketDictionary<string, ChartValue> pointClassData = null)
  : base(groupData, dataSlice, xValue, detailValueDefinition, pointChartData, pointClassData)
{
	__lowerValue = lowerValue;
	__upperValue = upperValue;
	__lower = __lowerValue._value();
	__upper = __upperValue._value();
	WriteEncodingValues();
}
	public override List<IDimensionValue> _yValues()
	{
		return new List<IDimensionValue>(){__lowerValue, __upperValue};
	}
	/// <summary>
	/// Span with missing bounds read as 0, as in CategoryRangePoint; for example lower 3 and upper
	/// null gives -3.
	/// </summary>
	public override double ?_value()
	{
		double upper = __upper.HasValue ? __upper.Value : 0;
		double lower = __lower.HasValue ? __lower.Value : 0;
		return upper - lower;
	}
	public double ?_getLower()
	{
		return __lower;
	}
	public void _setLower(double ?lower)
	{
		__lower = lower;
		if(__lowerValue != null){
			__lowerValue._updatevalue(lower);
		}
	}
	public double ?_getUpper()
	{
		return __upper;
	}
	public void _setUpper(double ?upper)
	{
		__upper = upper;
		if(__upperValue != null){
			__upperValue._updatevalue(upper);
		}
	}
	public void _updateUpperDimensionValue(double ?value)
	{
		if(__upperValue != null){
			__upperValue._updatevalue(value);
		}
	}
	public void _updateLowerDimensionValue(double ?value)
	{
		if(__lowerValue != null){
			__lowerValue._updatevalue(value);
		}
	}
	protected override void WriteEncodingValues()
	{
		base.WriteEncodingValues();
		IFilterableEncoding yValueDefinition = _getCartesianGroupData()._yValueDefinition();
		if(yValueDefinition == null)
		{
			return;
		}
		IRangeFieldEncoding rangeFieldEncoding = yValueDefinition as IRangeFieldEncoding;
		if(rangeFieldEncoding != null)
		{
			Dictionary<string, ChartValue> items = GetItems();
			DictionaryExtensions.@set(items, rangeFieldEncoding._lowerFieldDefinition._getFieldName(), __lowerValue.rawValue);
			DictionaryExtensions.@set(items, rangeFieldEncoding._upperFieldDefinition._getFieldName(), __upperValue.rawValue);
		}
	}
public ChartValue lower
{get
{
	return __lowerValue.rawValue;
}}
public ChartValue upper
{get
{
	return __upperValue.rawValue;
}}
}
/// <summary>
/// Base for points with a numeric or continuous x; keeps the x dimension value that is also given
/// to CartesianPointBase.
/// </summary>
internal abstract class XDimensionPoint : CartesianPointBase, IXDimensionPoint, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IFormatted, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2
{
private IDimensionValue __xValue;
public XDimensionPoint(CartesianGroupData groupData, IDataSlice dataSlice, IDimensionValue xValue, IGroupingKeyDefinition detailValueDefinition, Dictionary<string, ChartValue> pointChartData, BucketDictionary<string, ChartValue> pointClassData = null)
  : base(groupData, dataSlice, xValue, detailValueDefinition, pointChartData, pointClassData)
{
	__xValue = xValue;
}
	public IDimensionValue _getXDimensionValue()
	{
		return __xValue;
	}
public ChartValue dimension
{get
{
	return __xValue.rawValue;
}}
}
/// <summary>
/// Single-y point on an x dimension. Unlike the other y points, it matches the y encoding as a
/// data-field encoding.
/// </summary>
internal class XYValuePoint : XDimensionPoint, BarSeriesModel, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IYValueAccess, IChartItem2, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2
{
private IDimensionValue __yValue;
private double ?__value;
public XYValuePoint(CartesianGroupData groupData, IDataSlice dataSlice, IDimensionValue xValue, IDimensionValue yValue, IGroupingKeyDefinition detailValueDefinition, Dictionary<string, ChartValue> pointChartData, BucketDictionary<string, ChartValue> pointClassData = null)
  : base(groupData, dataSlice, xValue, detailValueDefinition, pointChartData, pointClassData)
{
	__yValue = yValue;
	__value = yValue._value();
	WriteEncodingValues();
}
	public override List<IDimensionValue> _yValues()
	{
		return new List<IDimensionValue>(){__yValue};
	}
	public override double ?_value()
	{
		return __value;
	}
	public double ?_getValue()
	{
		return __value;
	}
	public void _setYValue(double ?yValue)
	{
		__value = yValue;
		if(__yValue != null){
			__yValue._updatevalue(yValue);
		}
	}
	public void _updateDimensionValue(double ?value)
	{
		if(__yValue != null){
			__yValue._updatevalue(value);
		}
	}
	protected override void WriteEncodingValues()
	{
		base.WriteEncodingValues();
		IFilterableEncoding yValueDefinition = _getCartesianGroupData()._yValueDefinition();
		if(yValueDefinition == null)
		{
			return;
		}
		// A y encoding that is not a data-field encoding leaves the item dictionary as the base
		// wrote it.
		IDataFieldEncoding dataFieldEncoding = yValueDefinition as IDataFieldEncoding;
		if(dataFieldEncoding != null)
		{
			DictionaryExtensions.@set(GetItems(), dataFieldEncoding._getDataFieldDefinition()._getFieldName(), __yValue.rawValue);
		}
	}
public ChartValue value
{get
{
	return __yValue.rawValue;
}}
}
/// <summary>
/// Holds one series' point data plus its group and optional detail key, and lazily finds its
/// position among the plot's series.
/// </summary>
internal class CartesianSeriesPoint : FilteredElement, SeriesData, IFilterableSlices
{
private readonly CartesianGroupData _groupData;
private readonly IGroupingKeyDefinition _detailValueDefinition;
/// <summary>
/// Cached position in the plot's series list; null until _index first finds this instance.
/// </summary>
private int ?__index;
/// <summary>
/// Created empty and filled through the list returned by _getCartesianPointsData, which is the live
/// list itself.
/// </summary>
private readonly List<CartesianPointData> _cartesianPointsData;
public List<CartesianPointData> _getCartesianPointsData()
{
return _cartesianPointsData;
}
	public IGroupingKeyDefinition _detailValue()
	{
		return _detailValueDefinition;
	}
	public CartesianGroupData _getCartesianGroupData()
	{
		return _groupData;
	}
	/// <summary>
	/// Null when the series has no detail definition.
	/// </summary>
	public ChartValue _detail()
	{
		if(_detailValueDefinition != null){
			return _detailValueDefinition._key();
		}
		return null;
	}
	/// <summary>
	/// Scans the plot's series list once and caches the position. This series must be in that list,
	/// otherwise __index stays null and reading .Value throws InvalidOperationException.
	/// </summary>
	public int _index()
	{
		List<SeriesData> cartesianPointsDetailsData;
		int i;
		if(__index != null){
			return __index.Value;
		}
		cartesianPointsDetailsData = _getCartesianGroupData()._getCartesianPlotData()._getCartesianSeriesListData();
		i = 0;
		while(i < cartesianPointsDetailsData.Count)
		{
			// Casting to object forces a reference comparison, so only this exact instance
			// matches.
			if((object)cartesianPointsDetailsData[i] == (object)this){
				__index = i;
				break;
			}
			i++;
		}
		return __index.Value;
	}
	/// <summary>
	/// True only when every point's value is null; an empty series also returns true.
	/// </summary>
	public bool _isNulls()
	{
		foreach(CartesianPointData point in _getCartesianPointsData())
		{
			double ?value = point._value();
			if(value != null)
			{
				return false;
			}
		}
		return true;
	}
	/// <summary>
	/// True when any point has a null value; an empty series returns false, and range points never
	/// trigger it because their _value() never returns null.
	/// </summary>
	public bool _containsNull()
	{
		foreach(CartesianPointData point in _getCartesianPointsData())
		{
			double ?value = point._value();
			if(value == null)
			{
				return true;
			}
		}
		return false;
	}
	public CartesianSeriesPoint(CartesianGroupData groupData, IGroupingKeyDefinition detailValueDefinition, IDataSlice dataSlice)
	  : base(dataSlice)
	{
		_groupData = groupData;
		_detailValueDefinition = detailValueDefinition;
		_cartesianPointsData = new List<CartesianPointData>();
	}
}
/// <summary>
/// Bar view for animation: keeps its own cloned rectangle, so later changes to the host's bar
/// rectangle don't alter the cached shape.
/// </summary>
internal class BarPointView2 : PointsBase<AttachmentHost>, IBarPointView, IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
{
private IRectangle __rectangle;
public BarPointView2(AttachmentHost item)
  : base(item)
{
	__rectangle = item._getBarRectangle().clone();
}
	public AttachmentHost _getBarXyCartesianPointView()
	{
		return _item;
	}
	public IRectangle _getRectangle()
	{
		return __rectangle;
	}
	/// <summary>
	/// Takes a clone of another bar view's rectangle before the base copies its own state; non-bar
	/// shapes reach only the base copy.
	/// </summary>
	public override void _assign(IAnimationCache shape)
	{
		if(shape is IBarPointView)
		{
			IBarPointView source = (shape as IBarPointView);
			__rectangle = source._getRectangle().clone();
		}
		base._assign(shape);
	}
	/// <summary>
	/// Equal only if the other shape is a bar view, the base state matches, and the rectangles
	/// compare equal under the shared rectangle comparer.
	/// </summary>
	public override bool equalsWith(IAnimationCache shape)
	{
		if(shape is IBarPointView)
		{
			IBarPointView rectangleShape = (shape as IBarPointView);
			if(base.equalsWith(shape))
			{
				return RectangleComparers._rectangleEqualityComparer._equalsWith(__rectangle, rectangleShape._getRectangle());
			}
			return false;
		}
		return false;
	}
}
}
