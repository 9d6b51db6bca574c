/*
 * Builds the value dimension for candlestick-style encodings, and CandlestickSeriesBuilder uses it
 * for both its value and category axes. An OhlcDefinition becomes a linear-scale series over
 * whichever of its high, low, open and close fields are set. A TransactionDefinition becomes a
 * series over its single transaction field. Any other or null encoding yields null.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
internal class CandlestickFactory {
	
	public IDimension build(EncodingDefinition encoding, IAxis2 axisOption, IPlotDefinition plotDefinition) {
	
		if(encoding == null) {
			return null;
		}
	
		if(encoding is OhlcDefinition) {
			var axis = encoding as OhlcDefinition;
			
			var f = new List<ITypedDataFieldDefinition<IDataField2>>();
			
			f.Add(axis._highFieldDefinition);
			f.Add(axis._lowFieldDefinition);
			f.Add(axis._openFieldDefinition);
			f.Add(axis._closeFieldDefinition);
			
			// Unset OHLC fields are dropped, so the series lists only the fields that exist, in
			// high, low, open, close order.
			var queryableAxisEncoding = f.filter(i => { return i != null; });
			
			return new DimensionMember(
				   new SeriesDefinition2(
							encoding,
							queryableAxisEncoding.asArray<IDataFieldDefinition>(),
							GrapeCity.DataVisualization.Options.ValueScaleType.linear,
							plotDefinition
				   ),
					axis._getLabel()
			);
		}
		else if(encoding is TransactionDefinition) {
			var axis = encoding as TransactionDefinition;
			
			return new DimensionMember(
				   new SeriesDefinition2(
							encoding,
							new List<IDataFieldDefinition>{ axis._transactionDataFieldDefinition },
							GrapeCity.DataVisualization.Options.ValueScaleType.linear,
							plotDefinition
				   ),
					axis._getLabel()
			);
		}
		
		// Null tells CandlestickSeriesBuilder to fall back to its base class axis creation.
		return null;
	}
}

}
