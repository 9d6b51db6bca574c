/*
 * Adapts a chart data-series definition and one data cell into the per-point objects the chart
 * renderer reads. PlotDataPoint evaluates its values, action, tooltip, style, marker and label in
 * the data cell's scope, caching each on first read, and its group info walks up the category and
 * series group chain. DataToolTipAdapter and HeaderFooterAdapter play the same role for tooltips
 * and for header or footer titles, the latter looking up a localized title before evaluating it.
 */
using System;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Rendering.Expressions;

using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Components.Interfaces;
using IStyleEvaluatorFactory = GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal sealed class PlotDataPoint : IPlotDataPoint
    {
        private readonly PlotComponent _owner;
        /// <summary>
        /// The data cell doubles as the expression evaluator, so every expression on this point
        /// resolves in that cell's scope.
        /// </summary>
        private readonly IDataScopeInternal _dataCell;
        private readonly DataSeries _definition;
        private object[] _dataValues;
        private IAction _action;
        private IDataToolTip _dataToolTip;
        private IStyle _style;
        private IMarker _marker;
        private IDataLabel _dataLabel;
        private PlotMember _categoryGroup;
        private PlotMember _seriesGroup;

        public PlotDataPoint(PlotComponent owner, DataSeries definition, IDataScopeInternal dataCell, PlotMember categoryGroup, PlotMember seriesGroup)
        {
            _owner = owner ?? throw new ArgumentNullException("owner");
            _definition = definition ?? throw new ArgumentNullException("definition");
            _dataCell = dataCell ?? throw new ArgumentNullException("dataCell");
            _categoryGroup = categoryGroup;
            _seriesGroup = seriesGroup;
            // Alters the definition object itself, not a copy. An inherited default border color
            // is replaced by ExpressionInfo.EmptyString, and that change stays for every later
            // reader of this DataSeries.
            if (_definition.Style.BorderColor.Default.IsInheritedValue())
            {
                _definition.Style.BorderColor.Default = ExpressionInfo.EmptyString;
            }
        }

        public DataSeries DataSeriesDefinition
        {
            get { return _definition; }
        }

        public object[] DataValues
        {
            get
            {
                // Values are evaluated only once; the array is then reused on every read.
                if (_dataValues == null)
                {
                    // The array length is the smaller of the defined value count and what the plot
                    // type consumes. For example, a Candlestick plot with five value expressions
                    // keeps four, while a Line plot with one expression keeps one.
                    int valuesAvailable = GetValuesAvailableCount();
                    _dataValues = new object[_definition.Values.Count > valuesAvailable
                        ? valuesAvailable
                        : _definition.Values.Count];
                    for (int i = 0; i < _dataValues.Length; i++)
                    {
                        // On plots that support XY coordinates, an empty value expression becomes
                        // 0 rather than being evaluated.
                        if (_definition.Values[i].Value.IsNullOrEmpty() && _owner.Definition.IsXYSupported)
                            _dataValues[i] = 0;
                        else
                            _dataValues[i] = EvaluateValue(_definition.Values[i].Value);
                    }
                }
                return _dataValues;
            }
        }

        /// <summary>
        /// The action is built in the data cell's scope; null is passed for the evaluator argument.
        /// </summary>
        public IAction Action =>
            _action ?? (_action = _owner.RenderingContext.CreateAction(null, _definition.Action, _dataCell, (IExpressionEvaluatorService)null));

        /// <summary>
        /// Tooltip, style, marker and label are each created once and cached, and all evaluate
        /// against the data cell.
        /// </summary>
        public IDataToolTip ToolTip => _dataToolTip ?? (_dataToolTip = new DataToolTipAdapter(_definition.ToolTip, _expressionEvaluator));

        public IStyle Style =>
            _style ?? (_style = ((IStyleEvaluatorFactory)_owner.RenderingContext).CreateStyleEvaluator(_definition.Style, _expressionEvaluator));

        public IMarker Marker => _marker ?? (_marker = new MarkerAdapter(_definition.Marker, _expressionEvaluator, _renderingContext));

        public IDataLabel DataLabel => _dataLabel ?? (_dataLabel = new ChartDataLabel(_definition.Label, _expressionEvaluator, _renderingContext));

        public double Opacity => _definition.Opacity;

        public PlotMember CategoryGroup => _categoryGroup;

        public PlotMember SeriesGroup => _seriesGroup;

        private IExpressionEvaluatorService _expressionEvaluator => _dataCell;
        private IReportRenderingContext _renderingContext => _owner.RenderingContext;

        public DataElementOutput DataElementOutput => ChartUtility.ConvertDataElementOutput(_definition.DataElementOutput);

        public string DataElementName => _definition.DataElementName;

        /// <summary>
        /// Category info uses only the first group expression of each level; series info uses all
        /// of them.
        /// </summary>
        public GroupInfo CategoryGroupInfo => GetGroupInfo(CategoryGroup, true);

        public GroupInfo SeriesGroupInfo => GetGroupInfo(SeriesGroup, false);

        /// <summary>
        /// Builds a GroupInfo for the given member and recursively for its parents, producing a
        /// chain from this level upward. A null member, or one with null or no grouping values,
        /// returns null, which also ends the parent chain at that level.
        /// </summary>
        private static GroupInfo GetGroupInfo(PlotMember renderGroup, bool first)
        {
            GroupInfo info = null;
            if (renderGroup != null && renderGroup.GroupingValues != null && renderGroup.GroupingValues.Any())
            {
                var fields = first
                    ? new ExpressionInfo[] { renderGroup.Definition.Grouping.GroupExpressions.FirstOrDefault() }
                    : renderGroup.Definition.Grouping.GroupExpressions.ToArray();
                var values = renderGroup.GroupingValues;
                info = new GroupInfo(fields, values)
                {
                    Parent = GetGroupInfo(renderGroup.Parent, first),
                    LabelValue = renderGroup.LabelValue,
                    LabelField = renderGroup.LabelField
                };
            }

            return info;
        }

        /// <summary>
        /// Maps the plot type to how many value expressions a point uses. It returns two for line,
        /// scatter, bubble, Gantt, radar and range types, three for HighLowClose, four for
        /// Candlestick and HighLowOpenClose, and one for anything else.
        /// </summary>
        private int GetValuesAvailableCount()
        {
            switch (_owner.Type)
            {
                case PlotType.Line:
                case PlotType.Scatter:
                case PlotType.Bubble:
                case PlotType.Gantt:
                case PlotType.RadarBubble:
                case PlotType.RadarScatter:
                case PlotType.RadarLine:
                case PlotType.RangeArea:
                case PlotType.RangeBar:
                case PlotType.RangeColumn:
                    return 2;
                case PlotType.HighLowClose:
                    return 3;
                case PlotType.Candlestick:
                case PlotType.HighLowOpenClose:
                    return 4;
                default:
                    return 1;
            }
        }

        /// <summary>
        /// Normalizes numbers to double. Float and decimal results are converted, and a string that
        /// double.TryParse accepts under the current culture, such as "12.5", becomes 12.5. Any
        /// other result, including null or an unparsable string, is returned unchanged.
        /// </summary>
        private object EvaluateValue(ExpressionInfo expression)
        {
            var value = _expressionEvaluator.Evaluate(expression);
            if (value is float floatValue)
                return Convert.ToDouble(floatValue);
            if (value is decimal decimalValue)
                return Convert.ToDouble(decimalValue);
            if (value is string stringValue && double.TryParse(stringValue, out double convertedValue))
                return convertedValue;
            return value;
        }
    }

    internal class DataToolTipAdapter : IDataToolTip
    {
        private readonly Definition.DataToolTip _dataToolTip;
        private readonly IExpressionEvaluatorService _expressionEvaluator;
        private object _value;
        private string _format;

        public DataToolTipAdapter(Definition.DataToolTip dataToolTip, IExpressionEvaluatorService expressionEvaluator)
        {
            _dataToolTip = dataToolTip ?? throw new ArgumentNullException("dataToolTip");
            _expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException("expressionEvaluator");
        }

        /// <summary>
        /// Only a non-null result is cached. When the expression is empty or evaluates to null, the
        /// next read evaluates again.
        /// </summary>
        public object Value => _value ?? (_value =
                                   !_dataToolTip.Value.IsNullOrEmpty()
                                       ? _expressionEvaluator.Evaluate(_dataToolTip.Value)
                                       : null);

        /// <summary>
        /// A null format result is stored as an empty string, so the format is evaluated at most
        /// once.
        /// </summary>
        public string Format => _format ?? (_format = _expressionEvaluator.Evaluate<string>(_dataToolTip.Format) ?? string.Empty);
    }

    internal class HeaderFooterAdapter : IHeaderFooter
    {
        private readonly Definition.HeaderFooter _headerFooterOption;
        private readonly IExpressionEvaluatorService _expressionEvaluator;
        private readonly IStyleEvaluatorFactory _styleEvaluatorFactory;
        private IStyle _style;
        /// <summary>
        /// May be null; Title then uses the raw definition title without localization.
        /// </summary>
        private readonly ReportItem _reportItem;
        private readonly bool _isHeader;

        public HeaderFooterAdapter(ReportItem reportItem, bool isHeader, Definition.HeaderFooter headerFooterOption, IExpressionEvaluatorService expressionEvaluator, IStyleEvaluatorFactory styleEvaluatorFactory)
        {
            _reportItem = reportItem;
            _isHeader = isHeader;
            _headerFooterOption = headerFooterOption ?? throw new ArgumentNullException("headerFooterOption");
            _expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException("expressionEvaluator");
            _styleEvaluatorFactory = styleEvaluatorFactory;
        }

        public string Title
        {
            get
            {
                var report = RomUtils.GetReportFromComponent(_reportItem);
                // The localization key is the item name plus ".Header.Title" or ".Footer.Title",
                // e.g. Chart1.Header.Title; the definition's title is passed along with the key.
                var expr = _reportItem == null ? _headerFooterOption.Title : RomUtils.GetLocalizedValue(report, _reportItem.Name + (_isHeader ? ".Header." : ".Footer.") + "Title", _headerFooterOption.Title, ExpressionInfo.FromString);
                // Evaluated on every read; a null result yields a null title.
                return _expressionEvaluator.Evaluate(expr)?.ToString();
            }
        }

        public double? Height => _headerFooterOption.Height;

        public HAlign HAlign => _headerFooterOption.HAlign;

        public VAlign VAlign => _headerFooterOption.VAlign;

        public IStyle Style => _style ?? (_style = _styleEvaluatorFactory.CreateStyleEvaluator(_headerFooterOption.Style, _expressionEvaluator));
    }
}
