/*
 * Static helpers for chart legends. They merge legend positioning options, test whether a legend
 * or any legend nested inside it has a given type, and map legend types to kinds. They also find
 * one shared appearance for a legend symbol from the chart points or series it stands for. Each
 * "related" getter walks the item's related point views and returns the common value only when
 * every view agrees, otherwise null. The last method writes each legend item's selected flag back
 * from the selection state of its related points and series.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendHelper
	{
		/// <summary>
		/// Later arguments win: each non-null property of a non-null input overwrites whatever the
		/// defaults or earlier inputs set. For example, inputs (left=10) then (left=20, top=5) give
		/// left=20, top=5, with the default alignment, orientation and padding kept. Null entries
		/// are skipped, and an empty call returns the defaults alone.
		/// </summary>
		public static IPositionedItem _mergeOptions(params IPositionedItem[] a)
		{
			// Seeding the group alignment, orientation and zero padding first means the result has
			// these set even when no input supplies them.
			IPositionedItem b = new LegendOptions(new Nullable<JsonElement>(), new Nullable<bool>());
			b.groupHAlign = default(HAlign);
			b.groupVAlign = default(VAlign);
			b.groupOrientation = (Orientation)1;
			b.groupPadding = PaddingBuilder._buildPadding(0, 0, 0, 0);
			foreach (var g in a)
			{
				if (g != null)
				{
					if (g.left != null)
					{
						b.left = g.left;
					}
					if (g.top != null)
					{
						b.top = g.top;
					}
					if (g.groupHAlign != null)
					{
						b.groupHAlign = g.groupHAlign;
					}
					if (g.groupVAlign != null)
					{
						b.groupVAlign = g.groupVAlign;
					}
					if (g.groupOrientation != null)
					{
						b.groupOrientation = g.groupOrientation;
					}
					if (g.groupPadding != null)
					{
						b.groupPadding = g.groupPadding;
					}
				}
			}
			return b;
		}
		/// <summary>
		/// A null type never matches. The check depends on the legend's shape: a definition host
		/// compares its one definition, an overlay matches if any definition matches, and a group
		/// recurses into its child legends, so nested groups are searched to any depth. Any other
		/// legend shape gives false.
		/// </summary>
		public static bool _isType(ILegend a, LegendType? b)
		{
			if (!b.HasValue)
			{
				return false;
			}
			if (a is ILegendDefinitionHost)
			{
				var d = b;
				var c = a as ILegendDefinitionHost;
				// HasValue was already checked above, so this reduces to comparing the
				// definition's type with the requested one.
				return c._getDefinition()._legendType == d.GetValueOrDefault() & d.HasValue;
			}
			if (a is IOverlayLegendDefinitions)
			{
				var d = a as IOverlayLegendDefinitions;
				return ArrayExtensions.AnyMatches(d._definitions, b2 =>
				{
					var c = b;
					return b2._legendType == c.GetValueOrDefault() & c.HasValue;
				});
			}
			if (a is ILegendGroup)
			{
				var c = a as ILegendGroup;
				return ArrayExtensions.AnyMatches(c._legends, b2 => _isType(b2, b));
			}
			return false;
		}
		/// <summary>
		/// Tests run in order and the first equal value decides the kind. A type that none of them
		/// covers throws ChartException2 instead of returning a default.
		/// </summary>
		public static _LegendKind _typeToKind(LegendType a)
		{
			if (a == 0)
			{
				return (_LegendKind)1;
			}
			if ((int)a == EmbeddedArrays.GetInt(2))
			{
				return (_LegendKind)EmbeddedArrays.GetInt(2);
			}
			if ((int)a == 1)
			{
				return (_LegendKind)EmbeddedArrays.GetInt(19);
			}
			if ((int)a == EmbeddedArrays.GetInt(19))
			{
				return (_LegendKind)EmbeddedArrays.GetInt(30);
			}
			if ((int)a == EmbeddedArrays.GetInt(14))
			{
				return (_LegendKind)EmbeddedArrays.GetInt(31);
			}
			if ((int)a == EmbeddedArrays.GetInt(24))
			{
				return (_LegendKind)EmbeddedArrays.GetInt(49);
			}
			throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(16), Array.Empty<object>());
		}
		/// <summary>
		/// Resolves the parent of each related point view to its series model and returns their
		/// common color. It returns null if any parent is not a series model or two colors differ.
		/// It also returns null when the item is not itemized or has no related views. A leading
		/// series with no color is passed over because c is still null; once a color is held, a
		/// null color counts as a mismatch.
		/// </summary>
		public static IColor _getRelatedSeriesViewColor(ILegendSymbolView a)
		{
			var b = a._legendItemView()._data;
			IColor c = null;
			var d = b as IItemizedLegendItem;
			if (d != null)
			{
				foreach (var e in d._getRelatedPointViews())
				{
					var g = ModelResolver._toSeriesModel(e.parent);
					if (g == null)
					{
						return null;
					}
					if (c == null)
					{
						c = g.color;
					}
					else if (!_isColorEquals(c, g.color))
					{
						return null;
					}
				}
			}
			return c;
		}
		/// <summary>
		/// Works only for itemized legend data. The first related series view fixes the reference
		/// style and detail key. Each later view must have the same key and an equal style under
		/// _isSeriesStyleOptionEquals. A view that is not a series, or that has no detail value,
		/// gives null, and so does an empty view list, because b is never set.
		/// </summary>
		public static SeriesStyleOption _getRelativedSeriesViewStyle(ILegendSymbolView a)
		{
			if (a._legendItemView()._data._getIItemizedLegendDataModel() is IItemizedLegend)
			{
				var d = a._legendItemView()._data as IItemizedLegendItem;
				SeriesStyleOption b = null;
				ChartValue c = null;
				var f = true;
				foreach (var h in d._getRelatedPointViews())
				{
					var j = ChartDefaults._toSeriesView(h.parent);
					if (j == null)
					{
						return null;
					}
					var o = j._getDetailValue();
					if (o == null)
					{
						return null;
					}
					if (f)
					{
						b = j._getSeriesStyleOption();
						f = false;
						c = o._key();
						continue;
					}
					if (c != o._key() || !_isSeriesStyleOptionEquals(b, j._getSeriesStyleOption()))
					{
						return null;
					}
				}
				return b;
			}
			return null;
		}
		/// <summary>
		/// Works like _getRelatedSeriesViewColor but compares each point's own color, with no
		/// series lookup, so it cannot fail on an unresolved parent.
		/// </summary>
		public static IColor _getRelatedPointViewsColor(ILegendSymbolView a)
		{
			var b = a._legendItemView()._data;
			IColor c = null;
			var d = b as IItemizedLegendItem;
			if (d != null)
			{
				foreach (var e in d._getRelatedPointViews())
				{
					var f = e;
					if (c == null)
					{
						c = f._getPointColor();
					}
					else if (!_isColorEquals(c, f._getPointColor()))
					{
						return null;
					}
				}
			}
			return c;
		}
		/// <summary>
		/// The first related view's marker style is the reference, and each later view is compared
		/// to it field by field. If all agree, the first style is returned as is. An empty list or
		/// a non-itemized item gives null.
		/// </summary>
		public static IMarkerStyle _getRelatedPointViewsStyle(ILegendSymbolView a)
		{
			var d = default(IMarkerStyle);
			var b = a._legendItemView()._data;
			var c = b as IItemizedLegendItem;
			if (c != null)
			{
				var f = c._getRelatedPointViews();
				if (f.Count > 0)
				{
					d = ArrayExtensions.Get(f, 0).style;
					for (var e = 1; e < f.Count; e++)
					{
						if (!_isPointStyleOptionEquals(d, ArrayExtensions.Get(f, e).style))
						{
							return null;
						}
					}
					return d;
				}
			}
			return null;
		}
		/// <summary>
		/// Same agreement rule as _getRelatedPointViewsStyle, applied to each view's selected
		/// style, with adorners also compared.
		/// </summary>
		public static SelectionStyleOption _getRelatedPointViewsSelectedStyle(ILegendSymbolView a)
		{
			var d = default(SelectionStyleOption);
			var b = a._legendItemView()._data;
			var c = b as IItemizedLegendItem;
			if (c != null)
			{
				var f = c._getRelatedPointViews();
				if (f.Count > 0)
				{
					d = ArrayExtensions.Get(f, 0).selectedStyle;
					for (var e = 1; e < f.Count; e++)
					{
						if (!_isSelectionStyleOptionEquals(d, ArrayExtensions.Get(f, e).selectedStyle))
						{
							return null;
						}
					}
					return d;
				}
			}
			return null;
		}
		/// <summary>
		/// Same agreement rule, applied to each view's unselected style.
		/// </summary>
		public static SelectionStyleOption _getRelatedPointViewsUnselectedStyle(ILegendSymbolView a)
		{
			var d = default(SelectionStyleOption);
			var b = a._legendItemView()._data;
			var c = b as IItemizedLegendItem;
			if (c != null)
			{
				var f = c._getRelatedPointViews();
				if (f.Count > 0)
				{
					d = ArrayExtensions.Get(f, 0).unselectedStyle;
					for (var e = 1; e < f.Count; e++)
					{
						if (!_isSelectionStyleOptionEquals(d, ArrayExtensions.Get(f, e).unselectedStyle))
						{
							return null;
						}
					}
					return d;
				}
			}
			return null;
		}
		/// <summary>
		/// Same agreement rule for each view's text style, compared with the shared text-style
		/// comparer.
		/// </summary>
		public static TextStyleOption _getRelatedPointViewsTextStyle(ILegendSymbolView a)
		{
			var d = default(TextStyleOption);
			var b = a._legendItemView()._data;
			var c = b as IItemizedLegendItem;
			if (c != null)
			{
				var f = c._getRelatedPointViews();
				if (f.Count > 0)
				{
					d = ArrayExtensions.Get(f, 0)._getTextOption().textStyle;
					for (var e = 1; e < f.Count; e++)
					{
						if (!TextStyleComparers._textStyleOptionEqualityComparer._equalsWith(d, ArrayExtensions.Get(f, e)._getTextOption().textStyle))
						{
							return null;
						}
					}
					return d;
				}
			}
			return null;
		}
		/// <summary>
		/// When b is set, a selected legend item adds the selected style, and an unselected item
		/// with at least one related view adds the unselected style. At most one of those two can
		/// apply. Without b, only the base style is used.
		/// </summary>
		public static QuadrangleStyleOption _getQuadrangleStyle(ILegendSymbolView a, bool b)
		{
			var c = a._getDataPointStyleOption();
			var d = a._getSelectedStyle();
			var e = a._getUnselectedStyle();
			QuadrangleStyleOption f = c != null ? c.quadrangleStyle : null;
			QuadrangleStyleOption g = null;
			QuadrangleStyleOption h = null;
			if (b)
			{
				if (a._legendItemView()._isSelected())
				{
					g = d != null ? d.quadrangleStyle : null;
				}
				else if (a._legendItemView()._getRelatedViewCount() > 0)
				{
					h = e != null ? e.quadrangleStyle : null;
				}
			}
			// Returning null here lets callers tell "no quadrangle styling at all" apart from an
			// empty border object.
			if (f == null && g == null && h == null)
			{
				return null;
			}
			// A fresh BorderOptions receives the base style first and then the state style, so
			// both are merged in that order into one object without modifying the inputs' owners.
			var i = new BorderOptions(new Nullable<JsonElement>(), new Nullable<bool>());
			QuadrangleStyleMerger._mergeQuadrangleStyleOption(i, f);
			QuadrangleStyleMerger._mergeQuadrangleStyleOption(i, g);
			QuadrangleStyleMerger._mergeQuadrangleStyleOption(i, h);
			return i;
		}
		/// <summary>
		/// Two nulls are equal and a single null is unequal. Otherwise every listed field must
		/// match, and the first difference returns false.
		/// </summary>
		private static bool _isSeriesStyleOptionEquals(SeriesStyleOption a, SeriesStyleOption b)
		{
			if (a == null && b == null)
			{
				return true;
			}
			if (a != null && b != null)
			{
				var c = a.symbols;
				var d = b.symbols;
				// Nullable values count as equal only when both are empty or both hold the same
				// value, so null and 0 differ.
				if (!(c.GetValueOrDefault() == d.GetValueOrDefault() & c.HasValue == d.HasValue))
				{
					return false;
				}
				var e = a.fillOpacity;
				var f = b.fillOpacity;
				if (!(e.GetValueOrDefault() == f.GetValueOrDefault() & e.HasValue == f.HasValue))
				{
					return false;
				}
				if (!ColorOptionComparer._colorOptionEqualityComparer._equalsWith(a.fill, b.fill))
				{
					return false;
				}
				if (!StyleOptionUtils._isStyleOptionEquals(a.backgroundStyle, b.backgroundStyle))
				{
					return false;
				}
				if (!ColorOptionComparer._colorOptionEqualityComparer._equalsWith(a.stroke, b.stroke))
				{
					return false;
				}
				if (a.strokeDasharray != b.strokeDasharray)
				{
					return false;
				}
				e = a.strokeOpacity;
				f = b.strokeOpacity;
				if (!(e.GetValueOrDefault() == f.GetValueOrDefault() & e.HasValue == f.HasValue))
				{
					return false;
				}
				if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a.strokeWidth, b.strokeWidth))
				{
					return false;
				}
				if (!QuadrangleOptionEqualityComparer._quadrangleOptionEqualityComparer._equalsWith(a.quadrangleStyle, b.quadrangleStyle))
				{
					return false;
				}
				if (!StyleOptionUtils._isStyleOptionEquals(a.symbolStyle, b.symbolStyle))
				{
					return false;
				}
				if (a.symbolShape != b.symbolShape)
				{
					return false;
				}
				e = a.symbolSize;
				f = b.symbolSize;
				if (!(e.GetValueOrDefault() == f.GetValueOrDefault() & e.HasValue == f.HasValue))
				{
					return false;
				}
				if (!StyleOptionUtils._isStyleOptionEquals(a.lineStyle, b.lineStyle))
				{
					return false;
				}
				return true;
			}
			return false;
		}
		/// <summary>
		/// Compares the marker fields one at a time using the shared number, color, string,
		/// quadrangle and style comparers. The first mismatch returns false.
		/// </summary>
		private static bool _isPointStyleOptionEquals(IMarkerStyle a, IMarkerStyle b)
		{
			if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a.fillOpacity, b.fillOpacity))
			{
				return false;
			}
			if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a.strokeOpacity, b.strokeOpacity))
			{
				return false;
			}
			if (!ColorOptionComparer._colorOptionEqualityComparer._equalsWith(a.fill, b.fill))
			{
				return false;
			}
			if (!StyleOptionUtils._isStyleOptionEquals(a.backgroundStyle, b.backgroundStyle))
			{
				return false;
			}
			if (!ColorOptionComparer._colorOptionEqualityComparer._equalsWith(a.stroke, b.stroke))
			{
				return false;
			}
			if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a.strokeWidth, b.strokeWidth))
			{
				return false;
			}
			if (!QuadrangleOptionEqualityComparer._quadrangleOptionEqualityComparer._equalsWith(a.quadrangleStyle, b.quadrangleStyle))
			{
				return false;
			}
			if (!StringEqualityComparer._stringEqualityComparer._equalsWith(a.strokeDasharray, b.strokeDasharray))
			{
				return false;
			}
			if (!StyleOptionUtils._isStyleOptionEquals(a.symbolStyle, b.symbolStyle))
			{
				return false;
			}
			if (!StringEqualityComparer._stringEqualityComparer._equalsWith(a.symbolShape, b.symbolShape))
			{
				return false;
			}
			if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(a.symbolSize, b.symbolSize))
			{
				return false;
			}
			if (!StyleOptionUtils._isStyleOptionEquals(a.lineStyle, b.lineStyle))
			{
				return false;
			}
			return true;
		}
		/// <summary>
		/// Selection styles must match as marker styles and also have equal adorners.
		/// </summary>
		private static bool _isSelectionStyleOptionEquals(SelectionStyleOption a, SelectionStyleOption b)
		{
			if (!_isPointStyleOptionEquals(a, b))
			{
				return false;
			}
			if (a.adorners != b.adorners)
			{
				return false;
			}
			return true;
		}
		/// <summary>
		/// Both null counts as equal and one null as different. Otherwise the color's own
		/// equalsWith decides.
		/// </summary>
		private static bool _isColorEquals(IColor a, IColor b)
		{
			if (a == null && b == null)
			{
				return true;
			}
			if (a == null || b == null)
			{
				return false;
			}
			return a.equalsWith(b);
		}
		/// <summary>
		/// For every legend model in the plot area, each item's selected flag becomes true only
		/// when all its related point and series models are selected. Items with no such related
		/// models get false. e is tri-state: no value yet, true so far, or false from the first
		/// unselected model onward. For example, related points that are selected, unselected, then
		/// selected give true, then false, and it stays false.
		/// </summary>
		public static void _updateLegendItemSelectedState(IPlotAreaModel a)
		{
			foreach (var b in a.legends)
			{
				var c = b as ILegendModel;
				if (c != null)
				{
					foreach (var d in c.items)
					{
						Nullable<bool> e = null;
						foreach (var f in d.relatedModels())
						{
							// A related model that does not resolve to a point model is ignored
							// here but may still count below as a series.
							var g = ModelResolver._toPointModel(f);
							if (g != null)
							{
								if (!e.HasValue)
								{
									e = g.selected;
								}
								else if (e.GetValueOrDefault() == true)
								{
									if (!g.selected)
									{
										e = false;
									}
								}
							}
							// Series models are recognised by their element kind rather than by
							// resolution, and they take part in the same all-selected rule as
							// points.
							if ((int)f.ElementKind == EmbeddedArrays.GetInt(31))
							{
								var i = f as ISeriesModel;
								if (!e.HasValue)
								{
									e = i.selected;
								}
								else if (e.GetValueOrDefault() == true)
								{
									if (!i.selected)
									{
										e = false;
									}
								}
							}
						}
						if (!e.HasValue)
						{
							d.selected = false;
						}
						else
						{
							d.selected = e.Value;
						}
					}
				}
			}
		}
	}
}
