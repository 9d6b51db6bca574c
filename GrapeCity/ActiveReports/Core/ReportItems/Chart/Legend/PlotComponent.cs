// ReSharper disable RedundantNameQualifier
// ReSharper disable RedundantUsingDirective
// ReSharper disable SuggestVarOrType_SimpleTypes
// ReSharper disable RedundantCheckBeforeAssignment
// ReSharper disable UnusedParameter.Local
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.Rendering.Expressions;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.Enterprise.Data.DataEngine.DataProcessing;
using GrapeCity.Enterprise.Data.Expressions.Tools;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	#region CustomLabel
	/// <summary>
	/// Wraps one custom label definition for chart rendering. The text expression is evaluated
	/// again on every read of Text, while the style evaluator is created on the first read of Style
	/// and then reused.
	/// </summary>
	internal class CustomLabelComponent : GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.ICustomLabel
	{
		#region Private Fields

		private readonly GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.CustomLabel label;
		private readonly GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory styleEvaluatorFactory;
		private readonly GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService expressionEvaluator;
		/// <summary>
		/// Stays null until Style is first read, then holds the evaluator built from the label's
		/// style and the shared expression evaluator.
		/// </summary>
		private GrapeCity.ActiveReports.Extensibility.Rendering.Components.IStyle style;

		#endregion Private Fields

		#region Constructor

		public CustomLabelComponent(GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.CustomLabel label, GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService expressionEvaluator, GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory styleEvaluatorFactory)
		{
			// The label and the expression evaluator are required, and a null for either throws at
			// once.
			this.label = label ?? throw new ArgumentNullException("label");
			this.expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException("expressionEvaluator");
			// The style factory is stored as given and is first used when Style is read.
			this.styleEvaluatorFactory = styleEvaluatorFactory;
		} // CustomLabelComponent

		#endregion Constructor

		#region Public Instance Properties

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Extensibility.Rendering.Components.IStyle Style => style ?? (style = styleEvaluatorFactory.CreateStyleEvaluator(label.Style, expressionEvaluator));

		/// <inheritdoc />
		public string Text => expressionEvaluator.Evaluate<string>(label.Text);

		/// <inheritdoc />
		public GrapeCity.ActiveReports.PageReportModel.Length OffsetX => label.OffsetX;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.PageReportModel.Length OffsetY => label.OffsetY;

		#endregion Public Instance Properties
	} // CustomLabelComponent
	#endregion CustomLabel

	#region Pointer
	/// <summary>
	/// Wraps one pointer definition for chart rendering. Needle widths are passed through
	/// unchanged, the style is built once on demand, and the End expression is evaluated on each
	/// read.
	/// </summary>
	internal class PointerComponent : GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPointer
	{
		#region Private Fields

		private readonly GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Pointer pointer;
		private readonly GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory styleEvaluatorFactory;
		private readonly GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService expressionEvaluator;
		/// <summary>
		/// Stays null until Style is first read, then caches the created style evaluator.
		/// </summary>
		private GrapeCity.ActiveReports.Extensibility.Rendering.Components.IStyle style;

		#endregion Private Fields

		#region Constructor

		public PointerComponent(GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Pointer pointer, GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService expressionEvaluator, GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory styleEvaluatorFactory)
		{
			this.pointer = pointer ?? throw new ArgumentNullException("pointer");
			this.expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException("expressionEvaluator");
			this.styleEvaluatorFactory = styleEvaluatorFactory;
		} // PointerComponent

		#endregion Constructor

		#region Public Instance Properties

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Extensibility.Rendering.Components.IStyle Style => style ?? (style = styleEvaluatorFactory.CreateStyleEvaluator(pointer.Style, expressionEvaluator));

		/// <inheritdoc />
		public GrapeCity.ActiveReports.PageReportModel.Length NeedleWidth => pointer.NeedleWidth;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.PageReportModel.Length NeedlePinWidth => pointer.NeedlePinWidth;

		/// <inheritdoc />
		public object End
		{
			// Not cached, so each read evaluates the End expression again against the current
			// evaluator state.
			get
			{
				try
				{
					// Returns whatever object the evaluator produces, so callers must convert it
					// to a number themselves.
					return expressionEvaluator.Evaluate(pointer.End);
				}
				catch
				{
					// Any exception from evaluation is swallowed here, and End reads as a boxed
					// int 0 instead of failing the render.
					return 0;
				}
			}
		} // End
		#endregion Public Instance Properties
	} // PointerComponent
	#endregion Pointer

	#region Plot
	/// <summary>
	/// Builds the render view of one chart plot. Definition builders are paired with tablix data
	/// members to form PlotMember trees, and their leaves index the data points. It also builds the
	/// color, size and shape legends, using one layout for plain plots and another for XY plots
	/// whose series are grouped.
	/// </summary>
	internal class PlotComponent : GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlot
	{
		#region Private Fields

		/// <summary>
		/// Set once by the constructor to a grid for plain plots or a bucketed collection for
		/// grouped XY plots.
		/// </summary>
		private readonly GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPointCollection<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotDataPoint> dataPoints;
		private GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.ILegendSeries colorLegend;
		private GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.ILegendSeries shapeLegend;
		private GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.ILegendSeries sizeLegend;
		private readonly GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Plot definition;
		private readonly GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService expressionEvaluator;
		private readonly GrapeCity.ActiveReports.Rendering.Components.Interfaces.IReportRenderingContext renderingContext;
		/// <summary>
		/// Built on the first read of Config and then reused.
		/// </summary>
		private GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotConfig config;
		/// <summary>
		/// Fixed at construction: for plain plots it is the category leaf count, and for grouped XY
		/// plots it is the largest category leaf count among the buckets.
		/// </summary>
		private readonly int categoriesCount;
		private readonly int seriesCount;

		/// <summary>
		/// Holds the tablix data passed to the constructor. It is internal rather than private, so
		/// other code in the assembly can read or replace it.
		/// </summary>
		internal GrapeCity.ActiveReports.Rendering.Data.TablixData tablixData;
		private readonly GrapeCity.ActiveReports.PageReportModel.ReportItem reportItem;

		#endregion Private Fields

		#region Constructor

		public PlotComponent(GrapeCity.ActiveReports.PageReportModel.ReportItem reportItem, GrapeCity.ActiveReports.Rendering.Data.TablixData data, GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Plot plot, ChartDefinitionBuilder[] categoryDefinitions, ChartDefinitionBuilder[] seriesDefinitions, GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService expressionEvaluator, GrapeCity.ActiveReports.Rendering.Components.Interfaces.IReportRenderingContext renderingContext)
		{
			this.reportItem = reportItem;
			tablixData = data;
			definition = plot;
			this.expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException("expressionEvaluator");
			this.renderingContext = renderingContext ?? throw new ArgumentNullException("renderingContext");

			// The row members are laid out in a fixed order: the first dataSeriesCount are the
			// data series, followed by the color, size and shape members in that order.
			int dataSeriesCount = plot.DataSeries.Count;
			var categoryItems = ExpandMembers(categoryDefinitions, data.ColumnMembers).ToItemCollection();
			// Take limits the series trees to the data-series rows, which keeps the legend rows
			// out of the series leaves.
			var seriesItems = ExpandMembers(seriesDefinitions, data.RowMembers.Take(dataSeriesCount)).ToItemCollection();

			var categoryLeaves = GetLeafNodes(categoryItems);
			var seriesLeaves = GetLeafNodes(seriesItems);

			// Each legend block has dataSeriesCount rows when its series is set and none
			// otherwise, and the sums of these counts are the Skip offsets used below. With 2 data
			// series where color and shape are set but size is empty, color reads rows 2 to 3,
			// size reads nothing, and shape reads rows 4 to 5.
			int colorCount = !plot.ColorSeries.IsEmpty() ? dataSeriesCount : 0;
			int sizeCount = !plot.SizeSeries.IsEmpty() ? dataSeriesCount : 0;
			int shapeCount = !plot.ShapeSeries.IsEmpty() ? dataSeriesCount : 0;

			// A collection left null here is passed to its legend adapter as null.
			PointCollectionBase<IPlotLegendPoint> colorPoints = null, shapePoints = null, sizePoints = null;

			// A grouped XY plot keeps a nested tablix in each series cell, so each series leaf is
			// expanded again inside its own cell.
			if (plot.IsXYType() && plot.SeriesGroupings.Any())
			{
				// Keyed by the position of the series leaf in seriesLeaves.
				var buckets = new Dictionary<int, SeriesBucket>();

				for (int index = 0; index < seriesLeaves.Length; index++)
				{
					// A new ungrouped XY definition is built from the plot on each pass to
					// describe the members of the inner tablix.
					var xyDefinition = ChartDefinitionBuilder.MakeDefinitionForXYNoGroups(plot);
					// Only the first category leaf is read, so this path needs at least one
					// category leaf.
					var cell = data.GetCell(seriesLeaves[index].DataMember, categoryLeaves[0].DataMember);
					// The nested tablix is built from the cell's first data region and first scope
					// region. It shares the outer evaluation context and has the outer data as its
					// parent.
					var cellData = new GrapeCity.ActiveReports.Rendering.Data.TablixData((GrapeCity.Enterprise.Data.DataEngine.Def.Tablix)cell.DataContent.Regions[0], (GrapeCity.Enterprise.Data.DataEngine.DataTree<object>.Tablix)((GrapeCity.Enterprise.Data.DataEngine.DataTree<object>.Scope)cell.Scope).Regions[0], ((GrapeCity.ActiveReports.Rendering.Data.DataScopeBase)data).EvaluationContext, data);
					var cellCategoryItems = ExpandMembers(xyDefinition.CategoryMembers, cellData.ColumnMembers).ToItemCollection();
					var cellSeriesItems = ExpandMembers(xyDefinition.SeriesMembers, cellData.RowMembers.Take(dataSeriesCount)).ToItemCollection();
					// Inside the cell, the legend rows follow the same color, size and shape order
					// as the outer layout. The builders are chosen by their Label text.
					var colorItems = ExpandMembers(xyDefinition.SeriesMembers.Where(member => member.Label == "Color"), cellData.RowMembers.Skip(dataSeriesCount).Take(colorCount)).ToItemCollection();
					var sizeItems = ExpandMembers(xyDefinition.SeriesMembers.Where(member => member.Label == "Size"), cellData.RowMembers.Skip(dataSeriesCount + colorCount).Take(sizeCount)).ToItemCollection();
					var shapeItems = ExpandMembers(xyDefinition.SeriesMembers.Where(member => member.Label == "Shape"), cellData.RowMembers.Skip(dataSeriesCount + colorCount + sizeCount).Take(shapeCount)).ToItemCollection();
					var cellCategoryLeaves = GetLeafNodes(cellCategoryItems);
					var cellSeriesLeaves = GetLeafNodes(cellSeriesItems);

					SeriesBucket bucket;
					{
						bucket = new SeriesBucket
						{
							Data = cellData,
							seriesMembers = cellSeriesLeaves,
							categoryMembers = cellCategoryLeaves
						};
						// A legend member array is set only when that cell has legend items, so a
						// missing legend stays null in the bucket.
						if ((colorItems?.Count ?? 0) > 0)
						{
							bucket.colorMembers = GetLeafNodes(colorItems);
						}
						if ((sizeItems?.Count ?? 0) > 0)
						{
							bucket.sizeMembers = GetLeafNodes(sizeItems);
						}
						if ((shapeItems?.Count ?? 0) > 0)
						{
							bucket.shapeMembers = GetLeafNodes(shapeItems);
						}
					}

					buckets.Add(index, bucket);
				}

				// Uses the largest category leaf count because cells can differ, and falls back to
				// 0 when there are no buckets.
				categoriesCount = buckets.Count > 0 ? buckets.Max(pair => pair.Value.categoryMembers?.Count() ?? 0) : 0;
				// Multiplies the outer series leaves by the largest inner series leaf count. With
				// 3 outer leaves and cells having 2, 4 and 1 inner leaves, the result is 3 × 4 =
				// 12.
				seriesCount = buckets.Count > 0 ? seriesLeaves.Length * buckets.Max(pair => pair.Value.seriesMembers.Count()) : 0;

				this.dataPoints = new DataPointCollection2(this, seriesLeaves, buckets);

				// A legend is built only if every bucket has members for it, and one bucket
				// without members leaves the whole legend null. With no buckets, All is true and
				// the collection gets an empty list.
				if (buckets.All(pair => pair.Value.colorMembers != null))
				{
					colorPoints = new LegendPointCollection(this, buckets, this.Definition.ColorSeries, buckets.Select(pair => pair.Value.colorMembers).ToList());
				}

				if (buckets.All(pair => pair.Value.sizeMembers != null))
				{
					sizePoints = new LegendPointCollection(this, buckets, this.Definition.SizeSeries, buckets.Select(pair => pair.Value.sizeMembers).ToList());
				}

				if (buckets.All(pair => pair.Value.shapeMembers != null))
				{
					shapePoints = new LegendPointCollection(this, buckets, this.Definition.ShapeSeries, buckets.Select(pair => pair.Value.shapeMembers).ToList());
				}
			}
			else
			{
				// In the plain layout, the counts are simply the leaf counts of the outer trees.
				categoriesCount = categoryLeaves.Length;
				seriesCount = seriesLeaves.Length;

				this.dataPoints = new PlotDataPointGrid(this, seriesLeaves, categoryLeaves);

				// Uses the same row offsets as the XY path, but takes the top-level series
				// builders and the outer row members.
				var colorItems = ExpandMembers(seriesDefinitions.Where(member => member.Label == "Color"), data.RowMembers.Skip(dataSeriesCount).Take(colorCount)).ToItemCollection();
				var sizeItems = ExpandMembers(seriesDefinitions.Where(member => member.Label == "Size"), data.RowMembers.Skip(dataSeriesCount + colorCount).Take(sizeCount)).ToItemCollection();
				var shapeItems = ExpandMembers(seriesDefinitions.Where(member => member.Label == "Shape"), data.RowMembers.Skip(dataSeriesCount + colorCount + sizeCount).Take(shapeCount)).ToItemCollection();
				// The null-conditional comparison is false for null, so an empty or missing item
				// collection leaves the points null.
				if (colorItems?.Count > 0)
				{
					colorPoints = CreateLegendPoints(colorItems, this.Definition.ColorSeries, categoryLeaves);
				}
				if (sizeItems?.Count > 0)
				{
					sizePoints = CreateLegendPoints(sizeItems, this.Definition.SizeSeries, categoryLeaves);
				}
				if (shapeItems?.Count > 0)
				{
					shapePoints = CreateLegendPoints(shapeItems, this.Definition.ShapeSeries, categoryLeaves);
				}
			}
			// All three adapters are always created, and they receive null points when a legend
			// has no members.
			colorLegend = new LegendSeriesAdapter(this.reportItem, this, colorPoints, plot.ColorSeries, this.expressionEvaluator, renderingContext);
			shapeLegend = new LegendSeriesAdapter(this.reportItem, this, shapePoints, plot.ShapeSeries, this.expressionEvaluator, renderingContext);
			sizeLegend = new LegendSeriesAdapter(this.reportItem, this, sizePoints, plot.SizeSeries, this.expressionEvaluator, renderingContext);

		} // PlotComponent

		/// <summary>
		/// Flattens the legend items to their leaves and pairs them with the plot's category leaves
		/// to form a grid.
		/// </summary>
		private PlotLegendPointGrid CreateLegendPoints(IItemCollection<PlotMember> items, GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.LegendSeries legendSeries, PlotMember[] categoryLeaves)
		{
			return new PlotLegendPointGrid(this, legendSeries, GetLeafNodes(items), categoryLeaves);
		} // CreateLegendPoints
		#endregion Constructor

		#region Public Instance Properties

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotConfig Config => config ?? (config = new PlotConfigAdapter(definition.Config, expressionEvaluator, renderingContext));

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Plot Definition => definition;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPointCollection<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotDataPoint> DataPointCollection => dataPoints;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.ILegendSeries ColorLegend => colorLegend;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.ILegendSeries SizeLegend => sizeLegend;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.ILegendSeries ShapeLegend => shapeLegend;

		/// <inheritdoc />
		public int SeriesCount => seriesCount;

		/// <inheritdoc />
		public int CategoriesCount => categoriesCount;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.PlotType Type => definition.Type;

		/// <inheritdoc />
		public string Name => definition.Name;

		/// <summary>
		/// Exposes the evaluator that the member and point collections receive through the plot
		/// reference.
		/// </summary>
		public GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService ExpressionEvaluator => expressionEvaluator;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Rendering.Components.Interfaces.IReportRenderingContext RenderingContext => renderingContext;

		/// <inheritdoc />
		public GrapeCity.ActiveReports.Extensibility.Rendering.Components.DataElementOutput DataElementOutput => ChartUtility.ConvertDataElementOutput(definition.DataElementOutput);

		/// <inheritdoc />
		public string DataElementName => definition.DataElementName;

		/// <inheritdoc />
		public string DataCollectionName => definition.DataCollectionName;

		#endregion Public Instance Properties


		#region Private Functions

		/// <summary>
		/// Pairs builders with data members by position using ZipEx and expands each pair. ToArray
		/// makes each pair's expansion concrete before the results are flattened into one sequence.
		/// </summary>
		private IEnumerable<PlotMember> ExpandMembers(IEnumerable<ChartDefinitionBuilder> definitions, IEnumerable<GrapeCity.ActiveReports.Rendering.Data.TablixDataMember> members, PlotMember parent = null)
		{
			return definitions.ZipEx(members, (def, data) => ExpandMember(def, data, parent).ToArray()).SelectMany(expanded => expanded);
		}

		/// <summary>
		/// A collection member produces one PlotMember for each child data member, and any other
		/// member produces exactly one. Children are supplied as a function of the new node, so the
		/// node becomes the parent when definition.Children are paired with that data member's
		/// children.
		/// </summary>
		private IEnumerable<PlotMember> ExpandMember(ChartDefinitionBuilder definition, GrapeCity.ActiveReports.Rendering.Data.TablixDataMember member, PlotMember parent)
		{
			if (member.IsCollection)
			{
				return member.Members.Select(child => new PlotMember(this, definition, child, parent, node => ExpandMembers(definition.Children, child.Members, node)));
			}
			else
			{
				return new[] { new PlotMember(this, definition, member, parent, node => ExpandMembers(definition.Children, member.Members, node)) };
			}
		}

		/// <summary>
		/// A leaf is any node whose Children count is zero.
		/// </summary>
		private static PlotMember[] GetLeafNodes(IEnumerable<PlotMember> members)
		{
			return members.CollectLeafNodes(node => node.Children.Count == 0, node => node.Children, false).ToArray();
		}

		#endregion Private Functions
	} // PlotComponent
	#endregion Plot

	#region SeriesBucket
	/// <summary>
	/// Holds the expanded member trees and the nested tablix data for one outer series leaf.
	/// Because it is a struct, a copy read from the dictionary does not write changes back.
	/// </summary>
	internal struct SeriesBucket
	{
		private GrapeCity.ActiveReports.Rendering.Data.TablixData tablixData;
		internal PlotMember[] seriesMembers;
		internal PlotMember[] categoryMembers;
		/// <summary>
		/// Stays null when the cell has no color rows, and the same applies to the size and shape
		/// arrays.
		/// </summary>
		internal PlotMember[] colorMembers;
		internal PlotMember[] sizeMembers;
		internal PlotMember[] shapeMembers;

		/// <summary>
		/// Wraps the private field so the getter can be marked readonly and does not modify the
		/// struct.
		/// </summary>
		internal GrapeCity.ActiveReports.Rendering.Data.TablixData Data { readonly get => tablixData; set => tablixData = value; }
	} // SeriesBucket
	#endregion SeriesBucket
}
