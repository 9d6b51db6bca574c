/*
 * Wraps a chart plot area definition as an IPlotArea for rendering. Its axes become axis
 * components and its style becomes an evaluated style. Both are built on first access and reused
 * afterwards, sharing the expression evaluator and style factory given to the constructor.
 */
using System;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Components;
using static GrapeCity.ActiveReports.Extensibility.Rendering.Components.ItemCollectionExtensions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotAreaAdapter : IPlotArea
	{
		/// <summary>
		/// Only the plot area and expression evaluator are checked for null. The style factory and
		/// report item are stored as given and first used when Style or Axes is read.
		/// </summary>
		public PlotAreaAdapter(GrapeCity.ActiveReports.PageReportModel.ReportItem reportItem, PlotArea plotArea, IExpressionEvaluatorService expressionEvaluator, IStyleEvaluatorFactory styleEvaluatorFactory)
		{
			if (plotArea == null)
				throw new ArgumentNullException(nameof(plotArea));
			if (expressionEvaluator == null)
				throw new ArgumentNullException(nameof(expressionEvaluator));
			_plotArea = plotArea;
			_expressionEvaluator = expressionEvaluator;
			_styleEvaluatorFactory = styleEvaluatorFactory;
			_reportItem = reportItem;
		}
		
		/// <summary>
		/// Built once on first read, so later changes to the definition's axis list are not seen.
		/// </summary>
		public IItemCollection<IAxis> Axes => _axes ?? (_axes = _plotArea.Axes
			.Select(a => new AxisComponent(_reportItem, a, _expressionEvaluator, _styleEvaluatorFactory))
			.ToItemCollection());
		
		public IStyle Style => _style ?? (_style = _styleEvaluatorFactory.CreateStyleEvaluator(_plotArea.Style, _expressionEvaluator));

		private readonly PlotArea _plotArea;
		private readonly IExpressionEvaluatorService _expressionEvaluator;
		private readonly IStyleEvaluatorFactory _styleEvaluatorFactory;
		private IStyle _style;
		private IItemCollection<IAxis> _axes;
		private readonly GrapeCity.ActiveReports.PageReportModel.ReportItem _reportItem;
	}
}
