/*
 * Gives a color to parallel series that have neither an explicit color nor a gradient scale.
 * Series whose value comes from a value field are grouped by a string key and reuse a cached
 * color, while other series each take the next color from the iterator.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SeriesColorAssigner
	{
		/// <summary>
		/// Colors already handed out, keyed by detail key plus value identifier, so matching series
		/// in this pass share one color.
		/// </summary>
		private readonly BucketDictionary<string, IColor> colorsByKey;

		private readonly IColorIterator colorIterator;

		public SeriesColorAssigner(IColorIterator iterator)
		{
			this.colorsByKey = new BucketDictionary<string, IColor>();
			this.colorIterator = iterator;
		}

		public void AssignSeriesColors(List<IPlotView> plotViews)
		{
			foreach (IPlotView current in plotViews)
			{
				if (!(current is ParallelPlotView))
				{
					continue;
				}
				ParallelSeriesView[] array = ((ParallelPlotView)current)._getParallelSeriesViews();
				for (int i = 0; i < array.Length; i++)
				{
					ParallelSeriesView seriesView = array[i];
					DataSeries2 model = seriesView._getParallelSeriesDataModel();
					// Series with a color or a gradient scale are left untouched.
					if (seriesView._getSeriesColor() == null && model._getGradientColorScale() == null)
					{
						IFilterableEncoding valueDefinition = model._getValueDefinition();
						if (valueDefinition is IValueFieldEncoding)
						{
							IGroupingKeyDefinition detailValue = model._getDetailValue();
							string key;
							// A missing detail value or key yields a null key. Otherwise a detail
							// key "East" with identifier "Sales" becomes "EastSales".
							if (detailValue == null || detailValue._key() == null)
							{
								key = null;
							}
							else
							{
								key = DataValueConverter._toString(detailValue._key()) + valueDefinition._getIdentifier();
							}
							IColor color = this.colorsByKey._get(key);
							if (color == null)
							{
								color = this.NextColor();
								this.colorsByKey._set(key, color);
							}
							seriesView._setSeriesColor(color);
						}
						else
						{
							// Non-value-field encodings are not cached, so each such series
							// consumes a fresh color.
							seriesView._setSeriesColor(this.NextColor());
						}
					}
				}
			}
		}

		private IColor NextColor()
		{
			return this.colorIterator.Next(true);
		}
	}
}
