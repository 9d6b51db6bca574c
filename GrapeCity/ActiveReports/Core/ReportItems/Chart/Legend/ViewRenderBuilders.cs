/*
 * Supplies the renderer that draws bar plot views, plus a set of abstract JSON converter bases for
 * chart options. ViewRenderBuilders keeps one lazily created shared resolver seeded with a
 * BarViewRender, and _viewRender asks each resolved builder in turn for a render until one
 * answers. BarViewRender draws a bar as a rounded path when the shape builder yields one,
 * otherwise as a rectangle: it strokes the outline in one pass when all four border stroke styles
 * agree and side by side when they differ. Each converter base decides in _canConvert which JSON
 * element kind it takes, checks items more closely under strict mode, and most build their schema
 * description once and cache it.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Resolves view-render builders from plugins, with a process-wide default instance that knows
    /// only the bar renderer.
    /// </summary>
    internal class ViewRenderBuilders : PluginModelResolver<IViewRenderBuilder>
    {
        public const string _pluginType = "ViewRender";

        /// <summary>
        /// Shared default, created on the first call to _defaultBuildInViewRenderBuilders and
        /// returned unchanged by every later call.
        /// </summary>
        private static ViewRenderBuilders instance = null;
        public static ViewRenderBuilders _defaultBuildInViewRenderBuilders()
        {
            // Checking and creating under one monitor means that callers racing on the first call
            // all receive the same instance.
            lock (typeof(ViewRenderBuilders))
            {
                if (instance == null)
                {
                    // Seeded with a single builder. The plugin type passed to the base comes from
                    // a resource lookup, not from _pluginType.
                    instance = new ViewRenderBuilders(
                        new List<IViewRenderBuilder>
                        {
                            new BarViewRender()
                        },
                        ResourceStrings.LookupString("", 59580));
                }
            }
            return instance;
        }

        public ViewRenderBuilders(List<IViewRenderBuilder> builders, string pluginType) : base(builders, pluginType) { }

        /// <summary>
        /// No wrapping happens: a plugin that already implements IViewRenderBuilder is used as its
        /// own model, and any other plugin yields null.
        /// </summary>
        protected override IViewRenderBuilder CreateModel(IPluginInfo plugin)
        {
            return (plugin is IViewRenderBuilder) ? plugin as IViewRenderBuilder : null;
        }

        /// <summary>
        /// Priority follows the order in which ResolveOptions yields entries. The first builder
        /// that returns a non-null render wins, and the method returns null when no builder matches
        /// or there are no entries.
        /// </summary>
        public IViewRender _viewRender(string renderType, IView view, List<IPlugin> plugins, PluginRegistry registry = null)
        {
            foreach (var entry in ResolveOptions(plugins, registry))
            {
                var render = entry.Item._buildViewRender(renderType, view, entry.option);
                if (render != null)
                {
                    return render;
                }
            }
            return null;
        }
    }

    /// <summary>
    /// Acts as both builder and render. _buildViewRender hands back this, and the class has no
    /// fields, so one instance serves every bar view.
    /// </summary>
    internal class BarViewRender : IViewRender, IInterfaceQueryable, IViewRenderBuilder
    {
        public void _render(IView view, IChartRenderer renderer, IRenderContext context)
        {
            // A view must be both IPointView2 and AttachmentHost; any other view is skipped
            // without drawing anything.
            if (view is IPointView2 && view is AttachmentHost bar)
            {
                IRectangle rect = bar._getBarRectangle();
                // A non-null rounded path takes precedence. It is filled with winding rule and the
                // method returns, so the quadrangle and border styles are never read for that bar.
                IPath path = ShapeBuilder4._buildRectangleWithBorderRadius(rect.left, rect.top, rect.width, rect.height, bar._getBorderRadius());
                if (path != null)
                {
                    renderer.drawPath(path, PathFillType.Winding, LineCap.Butt, LineJoin.Miter, null, null);
                    return;
                }
                // Per-side borders are used only when the bar supplies a quadrangle style. Without
                // one, a plain rectangle is drawn with whatever style the renderer already holds.
                IStyle2 style = bar._getQuadrangleStyle(context);
                if (style != null)
                {
                    DrawBarWithBorders(renderer, context, bar, rect, style, bar._getSwapAxes(), bar._reversed(), bar._isPositive());
                }
                else
                {
                    renderer.drawRect(rect.left, rect.top, rect.width, rect.height, null, null);
                }
            }
        }

        public IViewRender _buildViewRender(string renderType, IView view, IPlugin plugin)
        {
            // Matches only when renderType equals the looked-up string and the view is both
            // IPlotView and BarPlotView; the plugin argument is not used.
            return renderType == ResourceStrings.LookupString("", 59251) && view is IPlotView && view is BarPlotView ? this : null;
        }

        public IInterfaceQueryable queryInterface(string name)
        {
            // Answers for exactly two interface names, both read from resources, by returning
            // itself; any other name gets null.
            return name == ResourceStrings.LookupString("", 59859) || name == ResourceStrings.LookupString("", 61636) ? this : null;
        }

        /// <summary>
        /// Side mapping depends on swapAxes and on whether reversed equals positive. Without
        /// swapped axes and with reversed == positive, "top" draws on rect.bottom, "bottom" on
        /// rect.top, "left" on rect.right and "right" on rect.left. When they differ, each side
        /// draws where its name says. With swapped axes and reversed == positive, top→left edge,
        /// bottom→right, left→bottom, right→top; otherwise top→right, bottom→left, left→top,
        /// right→bottom.
        /// </summary>
        private void DrawBarWithBorders(IChartRenderer renderer, IRenderContext context, AttachmentHost bar, IRectangle rect, IStyle2 barStyle, bool swapAxes, bool reversed, bool positive)
        {
            // The comparison base is a clone of the renderer's current style overlaid with the bar
            // style, so each border candidate is judged against what the bar would actually be
            // drawn with.
            IStyle2 baseStyle = StyleCloner._styleCloneMaker._cloneOf(renderer);
            StyleBuilder._applyStyle(baseStyle, barStyle);
            IStyle2 topStyle = bar._getTopBorderStyle(context);
            IStyle2 bottomStyle = bar._getBottomBorderStyle(context);
            IStyle2 leftStyle = bar._getLeftBorderStyle(context);
            IStyle2 rightStyle = bar._getRightBorderStyle(context);

            // If all four sides resolve to the same stroke style, the result is the candidate
            // built from topStyle, because that candidate comes first.
            IStyle2 uniformStyle = GetUniformBorderStyle(baseStyle, new List<IStyle2>
            {
                topStyle,
                bottomStyle,
                leftStyle,
                rightStyle
            });
            // Uniform case: a single rectangle drawn between beginTransform and restoreTransform,
            // so the applied border style is confined to that pair.
            if (uniformStyle != null)
            {
                renderer.beginTransform();
                StyleBuilder._applyStyle(renderer, uniformStyle);
                renderer.drawRect(rect.left, rect.top, rect.width, rect.height, null, null);
                renderer.restoreTransform();
                return;
            }

            // The bar style is applied before the save. Inside the pair, the stroke width is
            // overridden with the EmbeddedArrays value for the body rectangle only, and the
            // per-side passes below draw the outline.
            StyleBuilder._applyStyle(renderer, barStyle);
            renderer.beginTransform();
            renderer.strokeWidth = EmbeddedArrays.GetDouble(0);
            renderer.drawRect(rect.left, rect.top, rect.width, rect.height, null, null);
            renderer.restoreTransform();

            // Each side gets its own save/restore around its style. A line is drawn only when the
            // resulting strokeWidth is non-null and greater than the EmbeddedArrays threshold, so
            // a side with no width is skipped.
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, topStyle);
            double? strokeWidth = renderer.strokeWidth;
            if (strokeWidth != null)
            {
                strokeWidth = renderer.strokeWidth;
                if (strokeWidth > EmbeddedArrays.GetDouble(0))
                {
                    // Top style: with swapped axes it lands on a vertical edge, otherwise on a
                    // horizontal edge (see the mapping above DrawBarWithBorders).
                    if (swapAxes)
                    {
                        if (reversed == positive)
                        {
                            renderer.drawLine(rect.left, rect.top, rect.left, rect.bottom, null, null);
                        }
                        else
                        {
                            renderer.drawLine(rect.right, rect.top, rect.right, rect.bottom, null, null);
                        }
                    }
                    else
                    {
                        if (reversed == positive)
                        {
                            renderer.drawLine(rect.left, rect.bottom, rect.right, rect.bottom, null, null);
                        }
                        else
                        {
                            renderer.drawLine(rect.left, rect.top, rect.right, rect.top, null, null);
                        }
                    }
                }
            }
            renderer.restoreTransform();

            // Bottom style: always the edge opposite to where the top style was drawn under the
            // same flags.
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, bottomStyle);
            strokeWidth = renderer.strokeWidth;
            if (strokeWidth != null)
            {
                strokeWidth = renderer.strokeWidth;
                if (strokeWidth > EmbeddedArrays.GetDouble(0))
                {
                    if (swapAxes)
                    {
                        if (reversed == positive)
                        {
                            renderer.drawLine(rect.right, rect.top, rect.right, rect.bottom, null, null);
                        }
                        else
                        {
                            renderer.drawLine(rect.left, rect.top, rect.left, rect.bottom, null, null);
                        }
                    }
                    else
                    {
                        if (reversed == positive)
                        {
                            renderer.drawLine(rect.left, rect.top, rect.right, rect.top, null, null);
                        }
                        else
                        {
                            renderer.drawLine(rect.left, rect.bottom, rect.right, rect.bottom, null, null);
                        }
                    }
                }
            }
            renderer.restoreTransform();

            // Left style: with swapped axes it lands on a horizontal edge, otherwise on a vertical
            // edge.
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, leftStyle);
            strokeWidth = renderer.strokeWidth;
            if (strokeWidth != null)
            {
                strokeWidth = renderer.strokeWidth;
                if (strokeWidth > EmbeddedArrays.GetDouble(0))
                {
                    if (swapAxes)
                    {
                        if (reversed == positive)
                        {
                            renderer.drawLine(rect.left, rect.bottom, rect.right, rect.bottom, null, null);
                        }
                        else
                        {
                            renderer.drawLine(rect.left, rect.top, rect.right, rect.top, null, null);
                        }
                    }
                    else
                    {
                        if (reversed == positive)
                        {
                            renderer.drawLine(rect.right, rect.top, rect.right, rect.bottom, null, null);
                        }
                        else
                        {
                            renderer.drawLine(rect.left, rect.top, rect.left, rect.bottom, null, null);
                        }
                    }
                }
            }
            renderer.restoreTransform();

            // Right style: always the edge opposite to where the left style was drawn under the
            // same flags.
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, rightStyle);
            strokeWidth = renderer.strokeWidth;
            if (strokeWidth != null)
            {
                strokeWidth = renderer.strokeWidth;
                if (strokeWidth > EmbeddedArrays.GetDouble(0))
                {
                    if (swapAxes)
                    {
                        if (reversed == positive)
                        {
                            renderer.drawLine(rect.left, rect.top, rect.right, rect.top, null, null);
                        }
                        else
                        {
                            renderer.drawLine(rect.left, rect.bottom, rect.right, rect.bottom, null, null);
                        }
                    }
                    else
                    {
                        if (reversed == positive)
                        {
                            renderer.drawLine(rect.left, rect.top, rect.left, rect.bottom, null, null);
                        }
                        else
                        {
                            renderer.drawLine(rect.right, rect.top, rect.right, rect.bottom, null, null);
                        }
                    }
                }
            }
            renderer.restoreTransform();
        }

        /// <summary>
        /// Each border's stroke part is applied to a fresh clone of the base, and each clone is
        /// compared with the first through the stroke-style equality comparer. The first mismatch
        /// returns null, and an empty list also returns null because result is never set. Example:
        /// four borders whose strokes differ only in the right one return null at the fourth step.
        /// </summary>
        private IStyle2 GetUniformBorderStyle(IStyle2 baseStyle, List<IStyle2> borderStyles)
        {
            IStyle2 result = null;
            foreach (var borderStyle in borderStyles)
            {
                IStyle2 candidate = StyleCloner._styleCloneMaker._cloneOf(baseStyle);
                StyleBuilder._applyStrokeStyle(candidate, borderStyle);
                if (result == null)
                {
                    result = candidate;
                    continue;
                }
                if (!StrokeStyleComparer._strokeStyleEqualityComparer._equalsWith(result, candidate))
                {
                    return null;
                }
            }
            return result;
        }
    }

    /// <summary>
    /// Base for converters whose JSON form is an array. It accepts any array in _canConvert, offers
    /// item-type checks for subclasses, and caches the schema that the subclass builds.
    /// </summary>
    internal abstract class CollectionConverterBase<T0> : JsonConverterBase2<T0>, ISchemaDescribable
    {
        private IArraySchema schema;
        /// <summary>
        /// Called through _getJsonSchemaDescription, at most once per instance as long as it
        /// returns non-null.
        /// </summary>
        protected abstract IArraySchema BuildJsonSchema();

        public CollectionConverterBase(bool flag) : base(flag)
        {
            schema = null;
        }

        public override bool _canConvert(System.Text.Json.JsonElement element, IJsonConversionConfig config)
        {
            return JsonElementReader.IsArray(element);
        }

        /// <summary>
        /// A non-array element gets the same result as a failed item check. Outside strict mode, an
        /// array gets the same result as a fully checked one without its items being looked at.
        /// Length trouble ends the check only when config._strictMode is exactly true; otherwise
        /// the items are cut to length. Example: length 2 with [1,2,3] and _strictMode not true
        /// checks only [1,2].
        /// </summary>
        protected bool IsNumberArray(System.Text.Json.JsonElement element, IJsonConversionConfig config, int? length = null)
        {
            if (!JsonElementReader.IsArray(element))
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            if (!IsStrictMode(config))
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            var items = JsonElementReader.GetArray(element);
            if (length != null)
            {
                if (items.Count != length)
                {
                    var strict = config._strictMode;
                    if (strict == true)
                    {
                        ReportConversionError(element, config, (ErrorCode)EmbeddedArrays.GetInt(16));
                        return EmbeddedArrays.GetInt(0) != 0;
                    }
                    items = ArrayExtensions.slice<System.Text.Json.JsonElement>(items, EmbeddedArrays.GetInt(0), (int)length);
                }
            }
            foreach (var item in items)
            {
                // Null items never end the check. They are reported only when _strictMode is true,
                // and skipped either way.
                if (JsonElementReader.IsNullElement(item))
                {
                    var strict = config._strictMode;
                    if (strict == true)
                    {
                        ReportConversionError(item, config, (ErrorCode)EmbeddedArrays.GetInt(54));
                    }
                    continue;
                }
                // A non-number item is always reported, reusing the error code used for nulls, and
                // ends the check with the early-failure result.
                if (!JsonElementReader.IsNumber(item))
                {
                    ReportConversionError(item, config, (ErrorCode)EmbeddedArrays.GetInt(54));
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }

        /// <summary>
        /// Same structure as IsNumberArray, but nulls are skipped with no report at all, and there
        /// is no length rule. A non-object item is reported and ends the check.
        /// </summary>
        protected bool IsObjectArray(System.Text.Json.JsonElement element, IJsonConversionConfig config)
        {
            if (!JsonElementReader.IsArray(element))
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            if (!IsStrictMode(config))
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            var items = JsonElementReader.GetArray(element);
            foreach (var item in items)
            {
                if (JsonElementReader.IsNullElement(item))
                {
                    continue;
                }
                if (!JsonElementReader.IsObject(item))
                {
                    ReportConversionError(item, config, (ErrorCode)EmbeddedArrays.GetInt(16));
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }

        /// <summary>
        /// The cache is keyed on null, so a BuildJsonSchema that returns null is called again on
        /// every request.
        /// </summary>
        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            if (schema == null)
            {
                schema = BuildJsonSchema();
            }
            return schema;
        }
    }

    /// <summary>
    /// Base for converters that read JSON arrays of chart options item by item through the base
    /// item converter.
    /// </summary>
    internal abstract class ListConverterBase<T0> : ItemListConverter<T0> where T0 : IChartOption
    {
        public ListConverterBase(bool flag, bool option = true) : base(flag, option) { }

        /// <summary>
        /// Only outside strict mode is an array accepted without its items being inspected. In
        /// strict mode, each non-null item must pass base._canConvert, and the first one that fails
        /// is reported and ends the check.
        /// </summary>
        public override bool _canConvert(System.Text.Json.JsonElement element, IJsonConversionConfig config)
        {
            if (!JsonElementReader.IsArray(element))
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            if (!IsStrictMode(config))
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            foreach (var item in JsonElementReader.GetArray(element))
            {
                if (JsonElementReader.IsNullElement(item))
                {
                    // A null item is only reported when the list does not keep nulls and
                    // _strictMode is exactly true; it never ends the check.
                    if (!AddNullItems)
                    {
                        var strict = config._strictMode;
                        if (strict == true)
                        {
                            ReportConversionError(item, config, (ErrorCode)EmbeddedArrays.GetInt(16));
                        }
                    }
                    continue;
                }
                if (!base._canConvert(item, config))
                {
                    ReportConversionError(item, config, (ErrorCode)EmbeddedArrays.GetInt(16));
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }

        /// <summary>
        /// Does not call _canConvert first. Null elements, and items that ReadItem turns into null,
        /// become null entries only when AddNullItems is set. Example: [a, null, b] gives [A, B]
        /// without it and [A, null, B] with it. AddNullItems is read once before the loop.
        /// </summary>
        public override List<T0> _fromJson(System.Text.Json.JsonElement element, IJsonConversionConfig config)
        {
            List<T0> result = new List<T0>();
            List<System.Text.Json.JsonElement> items = JsonElementReader.GetArray(element);
            bool addNullItems = AddNullItems;
            foreach (var item in items)
            {
                if (JsonElementReader.IsNullElement(item))
                {
                    if (addNullItems)
                    {
                        ArrayExtensions.Append<T0>(result, null);
                    }
                    continue;
                }
                var value = ReadItem(item, config);
                if (value == null)
                {
                    if (addNullItems)
                    {
                        ArrayExtensions.Append<T0>(result, null);
                    }
                }
                else
                {
                    ArrayExtensions.Append(result, value);
                }
            }
            return result;
        }
    }

    /// <summary>
    /// Base for converters whose JSON form is a boolean. The schema is a shared boolean
    /// description, so nothing is cached per instance.
    /// </summary>
    internal abstract class ValueConverterBase<T0> : JsonConverterBase2<T0>, ISchemaDescribable
    {
        public ValueConverterBase(bool flag) : base(flag) { }

        public override bool _canConvert(System.Text.Json.JsonElement element, IJsonConversionConfig config)
        {
            return JsonElementReader.IsBoolean(element);
        }

        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            return BooleanSchema._jsonSchemaBooleanDescription;
        }
    }

    /// <summary>
    /// Base for number converters. _canConvert accepts a JSON number unless its value is NaN, and a
    /// number schema is built lazily.
    /// </summary>
    internal abstract class ConverterBase<T0> : JsonConverterBase2<T0>, ISchemaDescribable
    {
        private INumberSchema schema;
        public ConverterBase(bool flag) : base(flag)
        {
            schema = null;
        }

        public override bool _canConvert(System.Text.Json.JsonElement element, IJsonConversionConfig config)
        {
            if (JsonElementReader.IsNumber(element))
            {
                // NaN is the one number value refused here; every other number passes.
                return !NumberUtil.isNaN(JsonElementReader.GetNumber(element));
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }

        public virtual JsonSchemaDescription _getJsonSchemaDescription()
        {
            if (schema == null)
            {
                schema = BuildJsonSchema();
            }
            return schema;
        }

        /// <summary>
        /// Default schema: a NumberSchema with null for its first two arguments and two flags taken
        /// from EmbeddedArrays. Subclasses may override it to add limits.
        /// </summary>
        protected virtual INumberSchema BuildJsonSchema()
        {
            return new NumberSchema(null, null, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0);
        }
    }

    /// <summary>
    /// Base for converters whose JSON form is a numeric enum value of enumType.
    /// </summary>
    internal abstract class EnumConverterBase<T0> : JsonConverterBase2<T0>, ISchemaDescribable
    {
        private readonly Type enumType;
        private INumericEnumSchema schema;
        public EnumConverterBase(bool flag, Type type) : base(flag)
        {
            enumType = type;
            schema = null;
        }

        public override bool _canConvert(System.Text.Json.JsonElement element, IJsonConversionConfig config)
        {
            if (JsonElementReader.IsNumber(element))
            {
                // A number that EnumHelper cannot map to enumType is reported and gets the same
                // result as a non-number element.
                var value = EnumHelper._toEnumValueOrNull(element, enumType);
                if (value == null)
                {
                    ReportConversionError(element, config, (ErrorCode)EmbeddedArrays.GetInt(16));
                    return EmbeddedArrays.GetInt(0) != 0;
                }
                return EmbeddedArrays.GetInt(1) != 0;
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }

        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            if (schema == null)
            {
                schema = BuildEnumSchema();
            }
            return schema;
        }

        /// <summary>
        /// Walks the enum's names in the order EnumHelper gives them and turns each into its
        /// numeric value. Names that do not convert are dropped, so the schema lists only values
        /// that _canConvert would accept.
        /// </summary>
        protected INumericEnumSchema BuildEnumSchema()
        {
            INumericEnumSchema returnValue;
            var type = enumType;
            var values = new List<double>();
            foreach (var name in EnumHelper._getEnumStringValues(type))
            {
                var value = EnumHelper._toEnumValueOrNull(name, type);
                if (value != null)
                {
                    ArrayExtensions.Append(values, (double)value);
                }
            }
            returnValue = new NumberEnumSchema(values);
            return returnValue;
        }
    }

    /// <summary>
    /// Base for converters whose JSON form is an object. It accepts any object in _canConvert and
    /// caches the schema the subclass builds, rebuilding it while that schema is null.
    /// </summary>
    internal abstract class JsonConverterBase<T0> : JsonConverterBase2<T0>, ISchemaDescribable
    {
        private JsonSchemaDescription schema;
        protected abstract JsonSchemaDescription BuildSchemaDescription();

        public JsonConverterBase(bool flag) : base(flag) { }

        public override bool _canConvert(System.Text.Json.JsonElement element, IJsonConversionConfig config)
        {
            return JsonElementReader.IsObject(element);
        }

        public JsonSchemaDescription _getJsonSchemaDescription() {
            if (schema == null)
            {
                schema = BuildSchemaDescription();
            }
            return schema;
        }
    }
}
