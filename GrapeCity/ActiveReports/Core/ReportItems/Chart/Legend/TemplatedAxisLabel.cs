/*
 * Defines three axis-bound chart elements: a label whose text comes from the axis label templates,
 * a gridline held as a line shape, and a line drawn along an angled segment. TemplatedAxisLabel
 * picks a template by the depth of its keys and passes it to the template syntax engine with
 * itself as the evaluation context. During evaluation the engine calls back into getTokenValue,
 * getIdentifierValue and the format methods. getTokenValue stores the resolved axis value in
 * _tokenValue, and _getDefaultFormat later reads it, so format lookup depends on token evaluation
 * having run first.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System;
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Options;
    /// <summary>
    /// Axis label whose text is built from the axis label templates.
    /// </summary>
    internal class TemplatedAxisLabel : ChartItemBase2, IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter {
        /// <summary>
        /// Built once per label from the chart definition's plugin registry and reused for every
        /// token value and by callers of _getStringFormatting.
        /// </summary>
        private readonly IValueFormatter _stringFormatting;
        /// <summary>
        /// Last value resolved from the axis for a token; null until getTokenValue resolves one,
        /// and read by _getDefaultFormat.
        /// </summary>
        private ChartValue _tokenValue;
        /// <summary>
        /// Cache of the evaluated template text; once set it is never recomputed for this label.
        /// </summary>
        private string _labelText;
        /// <summary>
        /// Hides the label when its text is empty.
        /// </summary>
        /// <returns></returns>
        public override bool _isVisible() {
            // Tests _label from the constructor, not the template-resolved _labelText, and writes
            // the flag before the base check so the base result reflects it.
            if (string.IsNullOrEmpty(_label)) {
                _visible = EmbeddedArrays.GetInt(0) != 0;
            }
            return base._isVisible();
        }
        public TemplatedAxisLabel(IAxisView axis, string label, ChartValue value, List<ChartValue> keys, List<string> autoKeys = null) : base(axis, label, value, keys, autoKeys) {
            // The registry is fetched through the axis view chain, so the axis must already be
            // attached to a coordinate system with a definition.
            PluginRegistry pluginCollection = _getAxisView()._getCoordinateSystemView()._getDefinition()._pluginCollection;
            _stringFormatting = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, pluginCollection);
        }
        /// <summary>
        /// Gets rendered label to display.
        /// </summary>
        /// <returns></returns>
        protected string ResolveLabelText() {
            string value = null;
            List<string> templates = _getAxisView()._getDefinition()._option.labelTemplate;
            // Runs only while nothing is cached, so the template is evaluated at most once; if no
            // template is chosen the text stays null and the lookup repeats on the next call.
            if (templates != null && this._labelText == null) {
                // n is the key count shifted by a stored offset, so deeper key lists select later
                // templates.
                int n = _keys.Count - EmbeddedArrays.GetInt(1);
                // When n falls inside the list, the template at n is used directly.
                if (n >= EmbeddedArrays.GetInt(0) && n < templates.Count) {
                    value = ArrayExtensions.Get<string>(templates, n);
                } else if (templates.Count > EmbeddedArrays.GetInt(0)) {
                    // When n runs past the list end, a template near the end is reused; when n
                    // falls below the range, a fixed template near the start is used instead.
                    if (n >= templates.Count) {
                        value = ArrayExtensions.Get<string>(templates, templates.Count - EmbeddedArrays.GetInt(1));
                    } else {
                        value = ArrayExtensions.Get<string>(templates, EmbeddedArrays.GetInt(0));
                    }
                }
                if (value != null) {
                    this._labelText = EvaluateTemplate(value);
                }
            }
            return this._labelText;
        }
        /// <summary>
        /// Scans the axis dimensions from last to first and stops at the first dimension member
        /// whose nullable value equals the given value; members with a null value never match.
        /// </summary>
        protected bool ContainsValue(double value, IAxisView axis) {
            List<IDimension> dimensions = axis._getDimensions();
            for (int i = dimensions.Count - EmbeddedArrays.GetInt(1); i >= EmbeddedArrays.GetInt(0); i -= EmbeddedArrays.GetInt(1)) {
                List<IDimensionValue> members = ArrayExtensions.Get<IDimension>(dimensions, i)._dimensionValues();
                foreach (IDimensionValue member in members) {
                    double? memberValue = member._value();
                    if (memberValue == value) {
                        return EmbeddedArrays.GetInt(1) != 0;
                    }
                }
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }
        protected string EvaluateTemplate(string input) {
            TemplateSyntaxEngine formulaSyntax = TemplateSyntaxEngine._defaultSyntaxEngine();
            ITemplateExpression tokenParsed = formulaSyntax.parse(input);
            // No plugin list is supplied, so evaluation relies only on the definition's plugin
            // registry.
            List<IPlugin> plugins = null;
            string tokenEvaluated = null;
            PluginRegistry pluginCollection = _getAxisView()._getCoordinateSystemView()._getDefinition()._pluginCollection;
            // Passes this label as the context, so tokens and identifiers in the template are
            // resolved through getTokenValue and getIdentifierValue.
            tokenEvaluated = formulaSyntax.evaluate(tokenParsed, this, plugins, pluginCollection);
            return tokenEvaluated;
        }
        public IStringifiable getTokenValue(string name, string module, double? value = null) {
            if (name == null) {
                return null;
            }
            // For this module the token name itself is converted to a chart value and formatted,
            // without any axis lookup.
            if (module == ResourceStrings.LookupString("", 58653)) {
                return new FormattedValue((ChartValue)name, _stringFormatting);
            }
            if (module == ResourceStrings.LookupString("", 62492)) {
                ChartValue result = _getAxisView()._getTokenValue(name, _keys);
                if (result != null) {
                    // Stored so that _getDefaultFormat can choose a format for the value that was
                    // just resolved.
                    this._tokenValue = result;
                    return new FormattedValue(result, _stringFormatting);
                }
            }
            // Unknown modules and axis lookups that return null both yield null.
            return null;
        }
        public object getIdentifierValue(string name) {
            ILabelModel labelModel = this;
            // This identifier returns the label itself as its model.
            if (name == ResourceStrings.LookupString("", 58125)) {
                return labelModel;
            }
            // Longer names that start with the fixed prefix are treated as property paths into the
            // label model.
            if (name.Length > EmbeddedArrays.GetInt(31) && StringUtil.substring(name, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(51)) == ResourceStrings.LookupString("", 57470)) {
                if (labelModel != null) {
                    // The text after the prefix is parsed as a path and read from the label model.
                    SlicedPathProvider parsedRef = new SlicedPathProvider(StringUtil.substring(name, EmbeddedArrays.GetDouble(51)));
                    return parsedRef._getValue(labelModel);
                }
            }
            return null;
        }
        public string _getDefaultFormat(IExpressionSyntax source) {
            // Uses the most recently resolved token value together with the keys; the value is
            // null if no token has resolved yet.
            return _getAxisView()._getLabelFormat(this._tokenValue, _keys);
        }
        public string _getDefaultFormatType() {
            IValueFormat format = _getAxisView()._getDefinition()._option.format;
            // With no format option on the axis, the default format type is null.
            if (format == null) {
                return null;
            }
            return format.type;
        }
        public IValueFormatter _getStringFormatting() {
            return _stringFormatting;
        }
    }
    /// <summary>
    /// Axis gridline drawn and hit tested through a line shape.
    /// </summary>        
    internal class AxisGridline2 : AxisGridline {
        /// <summary>
        /// Single source of geometry for drawing, shape building and hit testing.
        /// </summary>
        private ILineShape testLine;
        public AxisGridline2(IAxisView axis, double value, bool isMajor, IPoint2 x0y0, IPoint2 x1y1) : base(axis, value, isMajor) {
            this.testLine = new LineShape(x0y0.x, x0y0.y, x1y1.x, x1y1.y, BuildGridlineStyle(), null, null);
        }
        /// <summary>
        /// Hides gridline if needed
        /// </summary>
        /// <param name="actualGridLineValues"></param>
        public override void _unvisualizeGridline(List<double> actualGridLineValues) {
            // Horizontal gridlines are compared by their start x, and others by their start y.
            double testCoord = (this.orientation == Orientation.horizontal ? this.testLine._getX0() : this.testLine._getY0());
            // Matching uses exact equality, so a coordinate only hides this gridline if it equals
            // a listed value exactly.
            if (ArrayExtensions.indexOf<double>(actualGridLineValues, testCoord) != -1) {
                _visible = EmbeddedArrays.GetInt(0) != 0;
            }
        }
        /// <summary>
        /// Defines gridline's shape
        /// </summary>
        /// <returns></returns>
        protected override IShape _shape() {
            // Rebuilds the same two endpoints as a polyline with the gridline stroke width, so the
            // shape follows the drawn line.
            var shape = new PolylineShape(
                new List<IPoint2>() {
                    GeometryFactory.buildPoint(testLine._getX0(), testLine._getY0()),
                    GeometryFactory.buildPoint(testLine._getX1(), testLine._getY1())
                },
                gridStrokeWidth
                );
            return shape;
        }
        /// <summary>
        /// No separate hit shape is needed because _hitTest checks testLine directly.
        /// </summary>
        protected override ShapeBase3 GetHitTestShape() {
            return null;
        }
        protected override void _render(IChartRenderer renderer, IRenderContext style) {
            // Major and minor gridlines are drawn into differently named groups, and the line is
            // drawn inside the group callback.
            renderer.drawGroup(this.isMajor ? ResourceStrings.LookupString("", 60838) : ResourceStrings.LookupString("", 61384), null, null, new ChartViewAction(DrawTestLine));
        }

        public override IHitTestResult _hitTest(IPoint2 p, int zLevel, IPredicate<IHitTestResult> predicate) {
            // Elements on other z-levels are never hit.
            if (this._zLevel != zLevel) {
                return null;
            }
            if (this.testLine != null) {
                if (this.testLine._contains(p.x, p.y)) {
                    var subResult = new ChartPointElement(p, this, this, ElementType.line, null);
                    // A hit that the predicate rejects returns null and does not fall back to the
                    // base test.
                    if (predicate == null || predicate.predicate(subResult)) {
                        return subResult;
                    }
                    return null;
                }
            }
            // Reached only when the point lies outside testLine or testLine is null.
            return base._hitTest(p, zLevel, predicate);
        }

        private void DrawTestLine(IChartRenderer renderer) {
            this.testLine._draw(renderer);
        }
    }
    /// <summary>
    /// Represents rotate line entity.
    /// </summary>
    internal class RotateLineElement : ChartElementBase2<IAxisView>, IRotateLineHolder, IView, IInterfaceQueryable {
        private AngledSegment _rotateLine;
        private readonly ILineShape _polyline;
        public RotateLineElement(IAxisView axis, AngledSegment rotateLine, IStyle2 lineStyle) : base(axis) {
            _rotateLine = rotateLine;
            // No segment means no shape is built, and rendering then draws nothing.
            _polyline = rotateLine != null ? new LineShape(rotateLine.startPoint.x, rotateLine.startPoint.y, rotateLine.endPoint.x, rotateLine.endPoint.y, lineStyle, null, null) : null;
        }

        public AngledSegment _getRotateLine() {
            return _rotateLine;
        }
        protected override void _render(IChartRenderer renderer, IRenderContext style) {
            if (this._polyline != null) {
                this._polyline._draw(renderer);
            }
        }
        /// <summary>
        /// The rotate line is never reported as hit.
        /// </summary>
        public IHitTestResult _hitTest(IPoint2 p, int zLevel, IPredicate<IHitTestResult> predicate) => null;
    }
}
