/*
 * Copies legend encodings onto the points of the parallel plot views that a legend relates to.
 * `_apply` picks one branch by legend kind. Itemized legends copy each item's color, shape or size
 * to the points that share its data-point key. Size, lightness and color legends compute a value
 * per point from their model. Plot views that are not ParallelPlotView are skipped. Afterwards,
 * for any legend kind, series still lacking a color get one from SeriesColorAssigner when the
 * legend supplies a color iterator.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendStyleApplier : ILegendAdopter
	{
		public void _apply(IChartPlot plot, ILegend legend)
		{
		    // The checks form an else-if chain, so a legend implementing several of these
		    // interfaces is handled only by the first matching branch.
		    if (legend is IItemizedLegend) {
		        IItemizedLegend itemizedLegend = (IItemizedLegend)legend;
		        foreach (IPlotView current in itemizedLegend._findRelatedPlotViews(plot)) {
		            if (current is ParallelPlotView) {
		                this.ApplyItemizedLegend((ParallelPlotView)current, itemizedLegend);
		            }
		        }
		    } else if (legend is ISizeEncodingModel) {
		        ISizeEncodingModel sizeModel = (ISizeEncodingModel)legend;
		        foreach (IPlotView current2 in sizeModel._findRelatedPlotViews(plot)) {
		            if (current2 is ParallelPlotView) {
		                this.ApplySizeLegend(plot._getDefinition(), (ParallelPlotView)current2, sizeModel);
		            }
		        }
		    } else if (legend is ILightnessEncodingModel) {
		        ILightnessEncodingModel lightnessModel = (ILightnessEncodingModel)legend;
		        foreach (IPlotView current3 in legend._findRelatedPlotViews(plot)) {
		            if (current3 is ParallelPlotView) {
		                this.ApplyLightnessLegend(plot._getDefinition(), (ParallelPlotView)current3, lightnessModel);
		            }
		        }
		    } else if (legend is IColorLegendDataModel) {
		        IColorLegendDataModel colorModel = (IColorLegendDataModel)legend;
		        foreach (IPlotView current4 in colorModel._findRelatedPlotViews(plot)) {
		            if (current4 is ParallelPlotView) {
		                this.ApplyColorLegend(plot._getDefinition(), (ParallelPlotView)current4, colorModel);
		            }
		        }
		    }
		    // Runs after the encoding branches. Series that ApplyColorLegend just gave a gradient
		    // scale are therefore skipped by SeriesColorAssigner, which colors only series with
		    // neither a color nor a gradient scale.
		    IColorIteratorProvider colorIteratorProvider = legend.queryInterface(ResourceStrings.LookupString("", 59597)) as IColorIteratorProvider;
		    if (colorIteratorProvider != null) {
		        IColorIterator colorIterator = colorIteratorProvider._getColorIterator(plot);
		        if (colorIterator != null) {
		            // A new assigner is created on each call, so series share colors by key only
		            // within this one pass over the related plot views.
		            new SeriesColorAssigner(colorIterator).AssignSeriesColors(legend._findRelatedPlotViews(plot));
		        }
		    }
		}
		/// <summary>
		/// The legend can match several types at once, so color, shape and size may all be applied
		/// to the same point. The type checks are evaluated once, before the item loop.
		/// </summary>
		private void ApplyItemizedLegend(ParallelPlotView plotView, IItemizedLegend legend)
		{
			bool applyColor = LegendHelper._isType(legend, new LegendType?(LegendType.Color));
			bool applyShape = LegendHelper._isType(legend, new LegendType?(LegendType.Shape));
			bool applySize = LegendHelper._isType(legend, new LegendType?(LegendType.Size));
			foreach (ILegendItemData current in legend._items())
			{
				if (current is IItemizedLegendItem)
				{
					IItemizedLegendItem item = (IItemizedLegendItem)current;
					// The map returns null when no point carries this item's key, and such items
					// are skipped. Items that are not IItemizedLegendItem are ignored entirely.
					List<IPointView2> list = legend._dataPointKeysMap._get(item._dataPointKey());
					if (list != null)
					{
						foreach (IPointView2 current2 in list)
						{
							if (applyColor)
							{
								current2._setLegendColor(item._color());
							}
							if (applyShape)
							{
								current2._setLegendShape(item._shape);
							}
							if (applySize)
							{
								current2._setLegendSize(item._size);
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Does nothing unless the model is a Color legend. Every series gets the model's linear
		/// scale as its gradient scale. Each point's nullable value is then converted and passed to
		/// the color provider.
		/// </summary>
		private void ApplyColorLegend(IPlotAreaDefinition2 definition, ParallelPlotView plotView, IColorLegendDataModel model)
		{
			if (LegendHelper._isType(model, new LegendType?(LegendType.Color)))
			{
				ParallelSeriesView[] array = plotView._getParallelSeriesViews();
				for (int i = 0; i < array.Length; i++)
				{
					ParallelSeriesView seriesView = array[i];
					seriesView._getParallelSeriesDataModel()._setGradientColorScale(model._linearScale());
					IParallelPointView[] array2 = seriesView._getParallelPointViews();
					for (int j = 0; j < array2.Length; j++)
					{
						IParallelPointView pointView = array2[j];
						double? value = pointView._getValue()._value();
						IColor color = model._getColorProvider()._colorWithValue(DataValueConverter._fromNumberOrNull(value));
						// When the provider gives no color for the value, the model's per-point
						// color is used instead. That result is set on the point even if it is
						// null.
						if (color == null)
						{
							color = model._getColorByPoint(pointView);
						}
						pointView._setLegendColor(color);
					}
				}
			}
		}

		/// <summary>
		/// Points for which the model returns no size keep whatever legend size they already had,
		/// because the setter is skipped.
		/// </summary>
		private void ApplySizeLegend(IPlotAreaDefinition2 definition, ParallelPlotView plotView, ISizeEncodingModel model)
		{
			if (LegendHelper._isType(model, new LegendType?(LegendType.Size)))
			{
				ParallelSeriesView[] array = plotView._getParallelSeriesViews();
				for (int i = 0; i < array.Length; i++)
				{
					IParallelPointView[] array2 = array[i]._getParallelPointViews();
					for (int j = 0; j < array2.Length; j++)
					{
						IParallelPointView pointView = array2[j];
						double? value = model._getSizeByPoint(pointView);
						if (value.HasValue)
						{
							pointView._setLegendSize(value);
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as ApplySizeLegend: only points with a computed lightness are updated, and
		/// the rest are left as they were.
		/// </summary>
		private void ApplyLightnessLegend(IPlotAreaDefinition2 definition, ParallelPlotView plotView, ILightnessEncodingModel model)
		{
			if (LegendHelper._isType(model, new LegendType?(LegendType.Lightness)))
			{
				ParallelSeriesView[] array = plotView._getParallelSeriesViews();
				for (int i = 0; i < array.Length; i++)
				{
					IParallelPointView[] array2 = array[i]._getParallelPointViews();
					for (int j = 0; j < array2.Length; j++)
					{
						IParallelPointView pointView = array2[j];
						double? value = model._getLightnessByPoint(pointView);
						if (value.HasValue)
						{
							pointView._setLegendLightness(value);
						}
					}
				}
			}
		}
	}
}
