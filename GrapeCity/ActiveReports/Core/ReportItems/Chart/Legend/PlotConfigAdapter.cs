/*
 * Exposes a chart plot configuration through IPlotConfig. Simple settings are forwarded straight
 * from the definition. Nested parts are wrapped in rendering components that share one expression
 * evaluator and style factory: the bar line style, bar settings, overlays, pointers and custom
 * labels. The style and item collections are created lazily and cached in fields, while bar
 * settings get a new wrapper on each read.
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
	internal class PlotConfigAdapter : IPlotConfig
	{
		/// <summary>
		/// Null checks cover only the configuration and expression evaluator; a null style factory
		/// first fails when BarLineStyle is read.
		/// </summary>
		public PlotConfigAdapter(PlotConfig plotConfig, IExpressionEvaluatorService expressionEvaluator, IStyleEvaluatorFactory styleEvaluatorFactory)
		{
			if (plotConfig == null)
				throw new ArgumentNullException(nameof(plotConfig));
			if (expressionEvaluator == null)
				throw new ArgumentNullException(nameof(expressionEvaluator));
			_plotConfig = plotConfig;
			_expressionEvaluator = expressionEvaluator;
			_styleEvaluatorFactory = styleEvaluatorFactory;
		}
		
		/// <summary>
		/// These value properties read the definition on each call, so they reflect its current
		/// state rather than a snapshot.
		/// </summary>
		public bool BarLines => _plotConfig.BarLines;
		
		/// <summary>
		/// The chart line becomes a Border placed on a fresh Style that holds only that border, so
		/// no other style settings come from the definition. The evaluated style is cached after
		/// the first read.
		/// </summary>
		public IStyle BarLineStyle => _barLineStyle ?? (_barLineStyle = _styleEvaluatorFactory.CreateStyleEvaluator(new GrapeCity.ActiveReports.PageReportModel.Style {Border = LineConverter.LineToBoder(_plotConfig.BarLineStyle)}, _expressionEvaluator));
		
		/// <summary>
		/// Not cached: each read creates a new BarSettingsComponent over the same definition.
		/// </summary>
		public IBarSettings Bar => new BarSettingsComponent(_plotConfig.Bar);
		
		public ClippingMode ClippingMode => _plotConfig.ClippingMode;
		
		public double Offset => _plotConfig.Offset;
		
		public ShowNulls ShowNulls => _plotConfig.ShowNulls;
		
		public Arrangement SeriesArrangement => _plotConfig.SeriesArrangement;
		
		public AxisMode AxisMode => _plotConfig.AxisMode;
		
		public int StartAngle => _plotConfig.StartAngle;
		
		public int Sweep => _plotConfig.Sweep;
		
		public double InnerRadius => _plotConfig.InnerRadius;
		
		public bool SwapAxes => _plotConfig.SwapAxes;
		
		public LineAspect LineAspect => _plotConfig.LineAspect;

		/// <summary>
		/// Overlays, pointers and custom labels each convert their definition items once, on first
		/// read, and return that converted collection on later reads.
		/// </summary>
		public IItemCollection<IOverlay> Overlays => _overlays ?? (_overlays = _plotConfig.Overlays
			.Select(a => new OverlayAdapter(a, _expressionEvaluator, _styleEvaluatorFactory))
			.ToItemCollection());

		public IItemCollection<IPointer> Pointers => _pointers ?? (_pointers = _plotConfig.Pointers
										.Select(a => new PointerComponent(a, _expressionEvaluator, _styleEvaluatorFactory))
										.ToItemCollection());

		public IItemCollection<ICustomLabel> CustomLabels => _customLabels ?? (_customLabels = _plotConfig.CustomLabels
			.Select(a => new CustomLabelComponent(a, _expressionEvaluator, _styleEvaluatorFactory))
			.ToItemCollection());
		
		public OverlappingLabels OverlappingLabels => _plotConfig.OverlappingLabels;

		private readonly PlotConfig _plotConfig;
		private readonly IExpressionEvaluatorService _expressionEvaluator;
		private readonly IStyleEvaluatorFactory _styleEvaluatorFactory;
		private IStyle _barLineStyle;
		private IItemCollection<IOverlay> _overlays;
		private IItemCollection<IPointer> _pointers;
		private IItemCollection<ICustomLabel> _customLabels;
	}
}
