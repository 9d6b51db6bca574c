/*
 * Point view for a waterfall bar that keeps a waterfall point type string, starting as "Normal",
 * behind the waterfallType property. A change made directly or by the rule action "waterfallType"
 * sets the plot area's data dirty flag. It answers "IDVWaterfallLineBar" with itself and leaves
 * other interface names to its base.
 */
using GrapeCity.DataVisualization.Core.Font;
using GrapeCity.DataVisualization.Core.Shape;
using GrapeCity.DataVisualization.Core.Shape.TextVisual.Definition;
using GrapeCity.DataVisualization.Mathematics;
using GrapeCity.DataVisualization.Rendering;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Style;
using GrapeCity.DataVisualization.Core.Shape.Base;
using GrapeCity.DataVisualization.Core.Shape.PathList;
using GrapeCity.DataVisualization.PrivateScript;
using GrapeCity.DataVisualization.Core.SizeAdjusting;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallPositivePointView : PointViewBase, IWaterfallPointView, IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, IWaterfallBar, IPointModel
	{
		/// <summary>
		/// Starts as "Normal", so WaterfallRule.conformity is false for this view until the type
		/// becomes "Total".
		/// </summary>
		private string _waterfallPointType;

		public WaterfallPositivePointView(ICartesianSeriesView seriesView, CartesianPointData pointData, int index, IInterfaceQueryable layouter) : base(seriesView, pointData, index, layouter)
		{
			_waterfallPointType = "Normal";
		}

		/// <summary>
		/// Converts the value to a string and goes through the waterfallType setter so the dirty
		/// flag follows; other action names go to the base.
		/// </summary>
		protected override void SetRuleActionValue(string name, object value)
		{
			if (name == "waterfallType")
			{
				waterfallType = HashHelper._anyObjectToString(value);
				return;
			}
			base.SetRuleActionValue(name, value);
		}

		/// <summary>
		/// Bypasses the dirty flag; waterfallType is the path that also marks the plot area's data
		/// dirty.
		/// </summary>
		public void _setWaterfallPointType(string pointType)
		{
			_waterfallPointType = pointType;
		}

		public string _getWaterfallPointType()
		{
			return _waterfallPointType;
		}

		public string waterfallType
		{
			get
			{
				return _getWaterfallPointType();
			}
			set
			{
				// Only a different value is stored and flagged, so repeated rule evaluation with
				// the same type leaves the flag alone.
				if (_getWaterfallPointType() != value)
				{
					_setWaterfallPointType(value);
					_getPlotView()._getLayoutView()._getPlotAreaView()._isDataDirty = true;
				}
			}
		}

		public override IInterfaceQueryable queryInterface(string interfaceName)
		{
			if (interfaceName == "IDVWaterfallLineBar")
			{
				return this;
			}
			return base.queryInterface(interfaceName);
		}
	}
}
