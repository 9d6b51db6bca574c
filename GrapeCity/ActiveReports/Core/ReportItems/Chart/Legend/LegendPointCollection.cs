/*
 * Lazily builds and caches legend points for a series-by-category grid. With series groupings, a
 * flat series index becomes a bucket key by dividing by the first bucket's series-member count;
 * without them, the index is the key. Each point pairs the first member of that key's aggregated
 * series with the bucket's category member and the detail cell where they meet.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.Data;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendPointCollection : PointCollectionBase<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotLegendPoint>
	{
		public LegendPointCollection(
			PlotComponent data,
			Dictionary<int, SeriesBucket> seriesForLegendDic,
			LegendSeries legendSeriesDefinition,
			List<PlotMember[]> aggregatedSeriesList)
			: base(data.SeriesCount, data.CategoriesCount)
		{
			Plot = data;
			LegendSeriesDefinition = legendSeriesDefinition;
			AggregatedSeries = aggregatedSeriesList;
			Buckets = seriesForLegendDic;
		}

		public override GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotLegendPoint this[int series, int category]
		{
			get
			{
				if (GetValue(series, category) == null)
				{
					int key = series;
					// No member position is taken here, so every series that maps to the same key
					// shares that key's first aggregated member.
					if (Plot.Definition.SeriesGroupings.Count > 0)
						key = GetGroupIndex(series);
					TablixData detailedData = Buckets[key].Data;
					if (category >= Buckets[key].categoryMembers.Length)
						return null;
					PlotMember colGrouping;
					PlotMember rowGrouping;
					IDataScopeInternal detail;
					// An empty member array for the key throws IndexOutOfRangeException, which is
					// turned into a null result. That result is not cached, so the lookup is tried
					// again on the next read.
					try
					{
						colGrouping = AggregatedSeries[key][0];
						rowGrouping = Buckets[key].categoryMembers[category];
						detail = detailedData.GetCell(colGrouping.DataMember, rowGrouping.DataMember);
					}
					catch (System.IndexOutOfRangeException)
					{
						return null;
					}
					SetValue(series, category, new PlotLegendPointAdapter(Plot, LegendSeriesDefinition, colGrouping, rowGrouping, detail));
				}
				return GetValue(series, category);
			}
		}

		private int GetGroupIndex(int series)
		{
			if (series == 0)
				return series;
			int count = System.Linq.Enumerable.First<KeyValuePair<int, SeriesBucket>>((IEnumerable<KeyValuePair<int, SeriesBucket>>) Buckets).Value.seriesMembers.Count<PlotMember>();
			return series / count;
		}

		private PlotComponent Plot { get; }

		private LegendSeries LegendSeriesDefinition { get; }

		private List<PlotMember[]> AggregatedSeries { get; }

		private Dictionary<int, SeriesBucket> Buckets { get; }
	}
}
