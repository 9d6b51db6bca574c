/*
 * Provides the base for legend symbol style builders, with helpers that find a style shared by
 * every data point a legend item represents. Each helper works only when the item's data is an
 * itemized legend item. It takes the first related style and compares it with each of the others
 * through the comparer from CreateStyleComparer. It returns that first style when all match, and
 * null on any mismatch, when there are no points, or for other item kinds. Subclasses override the
 * comparer to decide which style parts must agree.
 */
using System;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class LegendSymbolStyleBuilderBase : ILegendSymbolStyleBuilder
    {
        public abstract IStyle2 _buildLegendSymbolStyle(ILegendSymbolView symbolView, IRenderContext context, bool includeSymbolStyle);

		/// <summary>
		/// Example: three related points whose styles compare equal return the first point's style;
		/// if the third differs, null is returned.
		/// </summary>
		protected IMarkerStyle GetCommonStyle(ILegendSymbolView symbolView)
		{
			var dataView = symbolView._legendItemView()._data;
			if (dataView is IItemizedLegendItem pvLegendItem)
			{
				var pointViews = pvLegendItem._getRelatedPointViews();
				if (pointViews.Count <= 0)
					return null;
				var styleComparer = CreateStyleComparer(symbolView);
				var firstStyle = pointViews[0].style;
				for (var i = 1; i < pointViews.Count; ++i)
				{
					if (!styleComparer._equalsWith(firstStyle, pointViews[i].style))
						return null;
				}
				return firstStyle;
			}
			return null;
		}

		/// <summary>
		/// Same scheme as GetCommonStyle but over each point's selected style, compared with the
		/// same marker comparer.
		/// </summary>
		protected SelectionStyleOption GetCommonSelectedStyle(ILegendSymbolView symbolView)
		{
			var dataView = symbolView._legendItemView()._data;
			if (dataView is IItemizedLegendItem pvLegendItem)
			{
				var pointViews = pvLegendItem._getRelatedPointViews();
				if (pointViews.Count <= 0)
					return null;
				var stateStyleComparer = CreateStyleComparer(symbolView);
				var firstStateStyle = pointViews[0].selectedStyle;
				for (var i = 1; i < pointViews.Count; ++i)
				{
					if (!stateStyleComparer._equalsWith(firstStateStyle, pointViews[i].selectedStyle))
						return null;
				}
				return firstStateStyle;
			}
			return null;
		}

		/// <summary>
		/// Mirrors GetCommonSelectedStyle for each point's unselected style.
		/// </summary>
		protected SelectionStyleOption GetCommonUnselectedStyle(ILegendSymbolView symbolView)
		{
			var dataView = symbolView._legendItemView()._data;
			if (dataView is IItemizedLegendItem pvLegendItem)
			{
				var pointViews = pvLegendItem._getRelatedPointViews();
				if (pointViews.Count <= 0)
					return null;
				var stateStyleComparer = CreateStyleComparer(symbolView);
				var firstStateStyle = pointViews[0].unselectedStyle;
				for (var i = 1; i < pointViews.Count; ++i)
				{
					if (!stateStyleComparer._equalsWith(firstStateStyle, pointViews[i].unselectedStyle))
						return null;
				}
				return firstStateStyle;
			}
			return null;
		}

		/// <summary>
		/// Compares the style options of each related point's owning series rather than of the
		/// points themselves. Any owner that is not a series view gives null, and an empty point
		/// list also gives null because pts is never set.
		/// </summary>
		protected IMarkerStyle GetCommonDataPointStyleOption(ILegendSymbolView symbolView)
		{
			var dataView = symbolView._legendItemView()._data;
			if (dataView is IItemizedLegendItem pvLegendItem)
			{
				var itemPts = pvLegendItem._getRelatedPointViews();
				IMarkerStyle pts = null;
				var isFirst = true;
				var ptStyleComparer = CreateStyleComparer(symbolView);
				foreach (var relatedItem in itemPts)
				{
					var relatedView = relatedItem._getOwnerView();
					if (!(relatedView is ISeriesView))
						return null;
					var pv = relatedView as ISeriesView;
					if (isFirst)
					{
						isFirst = false;
						pts = pv._getDataPointStyleOption();
					}
					else
					{
						if (!ptStyleComparer._equalsWith(pts, pv._getDataPointStyleOption()))
							return null;
					}
				}
				return pts;
			}
			return null;
		}

		/// <summary>
		/// Series-level counterpart for selected style options, following
		/// GetCommonDataPointStyleOption.
		/// </summary>
		protected SelectionStyleOption GetCommonSelectedStyleOption(ILegendSymbolView symbolView)
		{
			var dataView = symbolView._legendItemView()._data;
			if (dataView is IItemizedLegendItem pvLegendItem)
			{
				var itemPts = pvLegendItem._getRelatedPointViews();
				SelectionStyleOption pts = null;
				var isFirst = true;
				var ptStyleComparer = CreateStyleComparer(symbolView);
				foreach (var relatedItem in itemPts)
				{
					var relatedView = relatedItem._getOwnerView();
					if (!(relatedView is ISeriesView))
						return null;
					var pv = relatedView as ISeriesView;
					if (isFirst)
					{
						isFirst = false;
						pts = pv._getSelectedStyleOption();
					}
					else
					{
						if (!ptStyleComparer._equalsWith(pts, pv._getSelectedStyleOption()))
							return null;
					}
				}
				return pts;
			}
			return null;
		}

		/// <summary>
		/// Series-level counterpart for unselected style options.
		/// </summary>
		protected SelectionStyleOption GetCommonUnselectedStyleOption(ILegendSymbolView symbolView)
		{
			var dataView = symbolView._legendItemView()._data;
			if (dataView is IItemizedLegendItem pvLegendItem)
			{
				var itemPts = pvLegendItem._getRelatedPointViews();
				SelectionStyleOption pts = null;
				var isFirst = true;
				var ptStyleComparer = CreateStyleComparer(symbolView);
				foreach (var relatedItem in itemPts)
				{
					var relatedView = relatedItem._getOwnerView();
					if (!(relatedView is ISeriesView))
						return null;
					var pv = relatedView as ISeriesView;
					if (isFirst)
					{
						isFirst = false;
						pts = pv._getUnselectedStyleOption();
					}
					else
					{
						if (!ptStyleComparer._equalsWith(pts, pv._getUnselectedStyleOption()))
							return null;
					}
				}
				return pts;
			}
			return null;
		}

		/// <summary>
		/// The default comparer checks full style option equality. Overriding it changes which
		/// style parts all related points must share for a common style to exist.
		/// </summary>
		protected virtual IEquatable<IMarkerStyle> CreateStyleComparer(ILegendSymbolView symbolView)
		{
			return DefaultPointStyleComparer._defaultLegendSymbolPointStyleComparer;
		}
    }
}
