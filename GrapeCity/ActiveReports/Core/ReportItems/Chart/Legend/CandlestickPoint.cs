/*
 * Holds one candlestick data point. Its four y values are kept in a fixed order (high, low, open,
 * close) and read back both as numbers and as raw chart values. The constructor takes the four
 * values, works out the high-minus-low range that serves as the point's single value, and then
 * publishes the four numbers under named keys. A query for the one interface name checked here
 * returns an OhlcValue snapshot built with the point's formatter.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
internal class CandlestickPoint : CartesianPointBase, ICandlestickPoint, CartesianPointData, IAggregatableItem, IInterfaceQueryable, IFormatted, IDataPointStyle, IExtendedPointData, IBoundValues, IChartElement2, ICandlestickMarker, IChartItem2 {
	/// <summary>
	/// This order must match the indices the constructor reads, or the four values would swap
	/// roles.
	/// </summary>
	public override List<IDimensionValue> _yValues() { return new List<IDimensionValue>(){ highValue, lowValue, openValue, closeValue }; }
	
	private IDimensionValue highValue;
	private IDimensionValue lowValue;
	private IDimensionValue openValue;
	private IDimensionValue closeValue;
	
	/// <summary>
	/// Stores high minus low. For example, high 12.5 and low 10 give 2.5. It is null when either
	/// bound is missing or NaN.
	/// </summary>
	private double? rangeValue;
	
	public override double? _value() {
		return rangeValue;
	}
	
	public double? _getHigh() {
		return highValue._value();
	}
	
	public double? _getLow() {
		return lowValue._value();
	}
	
	public double? _getOpen() {
		return openValue._value();
	}
	
	public double? _getClose() {
		return closeValue._value();
	}
	
	/// <summary>
	/// Adds the four numeric values under the keys High, Low, Open and Close, after whatever the
	/// base class writes.
	/// </summary>
	protected override void WriteEncodingValues() {
		
		base.WriteEncodingValues();
		
		var d = GetItems();
		
		d.set("High", this._getHigh());
		d.set("Low", this._getLow());
		d.set("Open", this._getOpen());
		d.set("Close", this._getClose());
	}
	
	private readonly IValueFormatter formatter;
	
	public CandlestickPoint(CartesianGroupData seriesData, IDataSlice slices, IDimensionValue xValue, List<IDimensionValue> yValues, IGroupingKeyDefinition detailIndex, IValueFormatter valueFormatter, Dictionary<string, ChartValue> extendValues, BucketDictionary<string, ChartValue> values):base(seriesData,slices,xValue,detailIndex,extendValues,values) {
		formatter = valueFormatter;
		// The caller must pass at least four values in the order high, low, open, close. With
		// fewer, the constructor throws and reports the count it got. Any extra values are
		// ignored.
		if(yValues.Count < 4) {
			throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.UnknownField, yValues.Count);
		}
		
		highValue = yValues.Get(0);
		lowValue = yValues.Get(1);
		openValue = yValues.Get(2);
		closeValue = yValues.Get(3);
		
		var high	= this.highValue._value();
		var low		= this.lowValue._value();
		
		if(!high.HasValue || NumberUtil.isNaN(high) || !low.HasValue || NumberUtil.isNaN(low)) {
			this.rangeValue = null;
		}else{
			this.rangeValue = (double)high.Value - (double)low.Value;
		}
		
		// This runs after the four fields are set because WriteEncodingValues reads them through
		// the getters.
		WriteEncodingValues();
	}
	
	public ChartValue dimension {
		get {
			return _xValue().rawValue;
		}	
	}
	
	public ChartValue High {
		get {
			return this.highValue.rawValue;
		}	
	}
	
	public ChartValue Low {
		get {
			return this.lowValue.rawValue;
		}	
	}
	
	public ChartValue Open {
		get {
			return this.openValue.rawValue;
		}	
	}
	
	public ChartValue close { 
		get {
			return this.closeValue.rawValue;
		}	
	}
	
	/// <summary>
	/// Only the exact name compared here gets the OHLC snapshot. Every other name is passed to the
	/// base class.
	/// </summary>
	public override IInterfaceQueryable queryInterface(string name) {
		if(name == "ðŸŠ¤") {
			return new OhlcValue(this._getHigh(), this._getLow(), this._getOpen(), this._getClose(), formatter);
		}
		return base.queryInterface(name);
	}
}

}
