/*
 * Point view for parallel series that adds no behaviour of its own; everything comes from
 * CategoryAxisSymbolPoint, specialized here for ParallelSeriesView series and DataPoint3 points.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart.Components.Layout;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Chart.Components.Options;
using GrapeCity.DataVisualization.Chart.Components.Renders;
using GrapeCity.DataVisualization.Chart.Components.Renders.SVGRenders;
using GrapeCity.DataVisualization.Chart.Components.Renders.Utilities;
using GrapeCity.DataVisualization.Chart.Components.Views;
using GrapeCity.DataVisualization.Chart.Components.Utilities;
using GrapeCity.DataVisualization.Chart.Layout.Builder;
using GrapeCity.DataVisualization.Chart.Primitives;
using GrapeCity.DataVisualization.Chart.Utilities;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Drawing.Animation;
using GrapeCity.DataVisualization.Drawing.Animation.Easing;
using System.Runtime;
using GrapeCity.DataVisualization.Chart.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ParallelPointView : CategoryAxisSymbolPoint<ParallelSeriesView, DataPoint3>
	{
		/// <summary>
		/// Passes the owning series, the category this view stands for and its data point straight
		/// to the base; the constructor itself checks none of them.
		/// </summary>
		public ParallelPointView(ParallelSeriesView series, CategoryValue category, DataPoint3 point)
			: base(series, category, point) {
		}
	}
}
