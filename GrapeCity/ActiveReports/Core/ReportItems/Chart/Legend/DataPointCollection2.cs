/*
 * Lazily builds and caches chart data points for a series-by-category grid. Each cell is resolved
 * to a bucket key and a series member position within that bucket. The bucket's tablix data
 * supplies the detail cell where that member meets the category member. The member's definition
 * index picks the DataSeries the point uses.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.Data;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal sealed class DataPointCollection2 : PointCollectionBase<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotDataPoint>
	{
		public DataPointCollection2(PlotComponent data, PlotMember[] seriesMembers, Dictionary<int, SeriesBucket> aggregatedInfoDic)
			: base(data.SeriesCount, data.CategoriesCount)
		{
			Plot = data;
			SeriesMembers = seriesMembers;
			Buckets = aggregatedInfoDic;
		}
		
		internal PlotMember[] SeriesMembers { get; }

		private PlotComponent Plot { get; set; }

		public override GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotDataPoint this[int series, int category]
		{
			get
			{
				// A cell is built only on first read and then stored. An out-of-range category or
				// member returns null without storing anything, so that check runs again on every
				// read.
				if (GetValue(series, category) == null)
				{
					int key = series;
					int num = 0;
					if (Plot.Definition.SeriesGroupings.Count > 0)
					{
						// With series groupings the flat index is split in two; for example, if
						// the first bucket has 3 series members, series 7 maps to bucket key 2 and
						// member 1.
						key = GetGroupIndex(series);
						num = GetMemberIndex(series);
					}
					if (category >= Buckets[key].categoryMembers.Length || num >= Buckets[key].seriesMembers.Length)
						return null;
					TablixData detailedData = Buckets[key].Data;
					PlotMember colGrouping = Buckets[key].seriesMembers[num];
					PlotMember rowGrouping = Buckets[key].categoryMembers[category];
					IDataScopeInternal detail = detailedData.GetCell(colGrouping.DataMember, rowGrouping.DataMember);
					PlotMember seriesInfo = SeriesMembers[key];
					int defIndex = colGrouping.DataMember.DefIndex;
					DataSeries dataSeries = Plot.Definition.DataSeries[defIndex];
					PlotDataPoint value = new PlotDataPoint(Plot, dataSeries, detail, rowGrouping, seriesInfo);
					SetValue(series, category, value);
				}
				return GetValue(series, category);
			}
		}

		private int GetGroupIndex(int series)
		{
			if (series == 0)
				return series;
			// Divides by the series-member count of the first bucket the dictionary enumerates, so
			// all buckets are expected to hold that same count. Series 0 returns 0 without reading
			// the dictionary.
			int count = System.Linq.Enumerable.First<KeyValuePair<int, SeriesBucket>>((IEnumerable<KeyValuePair<int, SeriesBucket>>) Buckets).Value.seriesMembers.Count<PlotMember>();
			return series / count;
		}

		private int GetMemberIndex(int series)
		{
			if (series == 0)
				return series;
			int count = System.Linq.Enumerable.First<KeyValuePair<int, SeriesBucket>>((IEnumerable<KeyValuePair<int, SeriesBucket>>) Buckets).Value.seriesMembers.Count<PlotMember>();
			return series % count;
		}

		private Dictionary<int, SeriesBucket> Buckets { get; }
	}
}
