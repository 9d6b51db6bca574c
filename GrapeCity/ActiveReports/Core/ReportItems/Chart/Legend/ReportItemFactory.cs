/*
 * Supplies the chart report item's hooks into the report engine. These cover the renderers it can
 * provide, creating the item and its program, building its query and extracting interactive
 * definitions. The graphics renderer is a new instance per request. Data, XML and HTML control
 * data renderers are shared singletons, and any other renderer type yields null.
 */
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.Rendering.Extensibility;
using GrapeCity.ActiveReports.Drawing;
using GrapeCity.ActiveReports.Export.Text.Page;
using GrapeCity.ActiveReports.Export.Xml.Page;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Data;
using GrapeCity.ActiveReports.Rendering.DataBuilder;
using GrapeCity.ActiveReports.ReportsCore.DataBuilder;
using GrapeCity.Enterprise.Data.DataEngine.Def;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ReportItemFactory : IReportItemFactory, IRenderersFactory, IInteractiveReportItemFactory
	{
		[MethodImpl(MethodImplOptions.NoInlining)]
		public TRenderer GetRenderer<TRenderer>(IReportItem reportItem)
			where TRenderer : class, IRenderer
		{
			// The graphics case sits outside the try, so an exception while creating it
			// propagates. Any exception from the other lookups is swallowed and returns null.
			if (typeof(TRenderer) == typeof(IGraphicsRenderer))
				return (TRenderer)(object) new ChartItemRenderer();

			try
			{
				return GetRendererInternal<TRenderer>(reportItem);
			}
			catch
			{
				return default(TRenderer);
			}
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		private TRenderer2 GetRendererInternal<TRenderer2>(IReportItem reportItem)
			where TRenderer2 : class, IRenderer
		{
			if (typeof(TRenderer2) == typeof(IDataRenderer))
				return (TRenderer2)(object) ChartDataProvider.Instance;
			if (typeof(TRenderer2) == typeof(IXmlDataRenderer))
				return (TRenderer2)(object) ChartXmlRenderer.Instance;
			if (typeof(TRenderer2) == typeof(GrapeCity.ActiveReports.Core.Export.Html.Page.IHtmlControlDataRenderer))
				return (TRenderer2)(object) ChartDataRenderer.Instance;
			return default(TRenderer2);
		}

		/// <summary>
		/// Wraps the compiled program and its data scope instance in a ChartReportItem.
		/// </summary>
		public IReportItem CreateItem(
			IReportItemProgram<ReportItem> reportItemProgram,
			IDataScopeInternal instance)
		{
			return new ChartReportItem(reportItemProgram, instance);
		}

		/// <summary>
		/// The definition is cast to the chart type, so a report item of another type throws
		/// InvalidCastException.
		/// </summary>
		public Region BuildQuery(ReportBuilder.Context context, ReportItem reportItem)
		{
			return ChartExpressionBuilder.Build(context, (GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Chart) reportItem);
		}

		/// <summary>
		/// The chart contributes no item-level expressions here.
		/// </summary>
		public IEnumerable<ExpressionInfo> GetItemExpressions(ReportItem reportItem)
		{
			return Enumerable.Empty<ExpressionInfo>();
		}

		/// <summary>
		/// The program is a DataRegionProgram over the chart definition, cast to the requested
		/// interface. A TReportItemDef it does not implement throws InvalidCastException.
		/// </summary>
		public IReportItemProgram<TReportItemDef> CreateProgram<TReportItemDef>(
			IProgramServices services,
			ReportItem def,
			Content content)
		{
			return (IReportItemProgram<TReportItemDef>) new DataRegionProgram<DataRegion>(services, (GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Chart) def, content);
		}

		public InteractiveNodeDefinition GetInteractiveDefinition(GetInteractiveDefinitionArgs args)
		{
			return InteractiveNodeExtractor.ExtractFromChart(args.ReportItem);
		}
		
		/// <summary>
		/// Shared instance that the registrar hands to the rendering registry.
		/// </summary>
		public static readonly ReportItemFactory Instance = new ReportItemFactory();
	}
}
