/*
 * Supplies legend data to the chart renderer. PlotLegendPointAdapter evaluates one legend entry's
 * value and action in its data cell's scope, turning values into doubles for size legends.
 * LegendSeriesAdapter exposes a legend's layout options, styles, localized title, icon color and
 * size ranges, and holds the point collection it is given. LegendRangeOptionItem is the plain
 * range entry it produces.
 */
using System;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.Enterprise.Data.Expressions;


using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.Components;
using GrapeCity.ActiveReports.Core.Rendering;
using ILegendSeries = GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.ILegendSeries;
using IStyleEvaluatorFactory = GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotLegendPointAdapter : IPlotLegendPoint
    {
        private readonly PlotComponent _owner;
        private readonly IDataScopeInternal _dataCell;
        private readonly LegendSeries _definition;
        private IAction _action;
        /// <summary>
        /// Cached evaluated value; the internal setter lets other code replace it before or after
        /// the first read.
        /// </summary>
        private object _value;
        private PlotMember _categoryGroup;
        private PlotMember _seriesGroup;

        public PlotLegendPointAdapter(PlotComponent owner, LegendSeries definition, PlotMember categoryGroup, PlotMember seriesGroup, IDataScopeInternal dataCell)
        {
            _owner = owner ?? throw new ArgumentNullException("owner");
            _definition = definition ?? throw new ArgumentNullException("definition");
            _dataCell = dataCell ?? throw new ArgumentNullException("dataCell");
            _categoryGroup = categoryGroup;
            _seriesGroup = seriesGroup;
        }

        public LegendType LegendType => _definition.LegendType;

        public object Value
        {
            // A null result is not cached, so a field that evaluates to null is evaluated again on
            // each read.
            get { return _value ?? (_value = GetValue(_definition.Field)); }
            internal set { _value = value; }
        }

        public IAction Action
        {
            get
            {
                if (_action == null)
                {
                    // In SeriesGroups mode the action runs in the scope of the category group's
                    // data member. A category group must then be present, and its DataMember must
                    // be an IDataScopeInternal. In every other mode the data cell is the scope.
                    if (_definition.Mode == LegendMode.SeriesGroups)
                    {
                        _action = _owner.RenderingContext.CreateAction(null, _definition.Action, (IDataScopeInternal)_categoryGroup.DataMember, (IExpressionEvaluatorService)null);
                    }
                    else //Normal case
                    {
                        _action = _owner.RenderingContext.CreateAction(null, _definition.Action, _dataCell, (IExpressionEvaluatorService)null);
                    }
                }
                return _action;
            }
        }

        private IExpressionEvaluatorService _expressionEvaluator => _dataCell;

        private object GetValue(ExpressionInfo expression)
        {
            var value = _expressionEvaluator.Evaluate(expression);
            if (_definition.LegendType == LegendType.Size)
            {
                if (value is string)
                {
                    if (double.TryParse(value.ToString(), out double converted))
                        return converted;
                    else
                    {
                        return value;
                    }
                }
                else if (value is IConvertible con)
                {
                    try
                    {
                        return Convert.ToDouble(con);
                    }
                    catch
                    {
                        return value;
                    }
                }
            }
            return value;
        }
    }

    internal class LegendSeriesAdapter : ILegendSeries
    {
        private readonly Definition.LegendSeries _legendOption;
        private readonly IExpressionEvaluatorService _expressionEvaluator;
        private readonly IStyleEvaluatorFactory _styleEvaluatorFactory;
        private IStyle _style;
        private IStyle _textStyle;
        private IStyle _titleStyle;
        /// <summary>
        /// Supplied by the caller and returned as is; the adapter never fills it.
        /// </summary>
        private readonly IPointCollection<IPlotLegendPoint> _pointCollection;
        private IItemCollection<ILegendRangeOption> _rangeOptions;
        private readonly ReportItem _reportItem;
        /// <summary>
        /// The plot component whose Name forms part of the title's localization key.
        /// </summary>
        private readonly PlotComponent _series;

        public LegendSeriesAdapter(ReportItem reportItem, PlotComponent series, IPointCollection<IPlotLegendPoint> pointCollection, Definition.LegendSeries legendOption, IExpressionEvaluatorService expressionEvaluator, IStyleEvaluatorFactory styleEvaluatorFactory)
        {
            _reportItem = reportItem;
            _series = series;
            _pointCollection = pointCollection;
            _legendOption = legendOption ?? throw new ArgumentNullException("legendOption");
            _expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException("expressionEvaluator");
            _styleEvaluatorFactory = styleEvaluatorFactory;
        }

        public bool Hidden => _legendOption.Hidden;

        public Orientation Orientation => _legendOption.Orientation;

        public Position Position => _legendOption.Position;

        /// <summary>
        /// Style and TextStyle are each built once by the factory and cached; TitleStyle follows
        /// the same pattern.
        /// </summary>
        public IStyle Style =>
            _style ?? (_style = _styleEvaluatorFactory.CreateStyleEvaluator(_legendOption.Style, _expressionEvaluator));

        public IStyle TextStyle =>
            _textStyle ?? (_textStyle = _styleEvaluatorFactory.CreateStyleEvaluator(_legendOption.TextStyle, _expressionEvaluator));

        /// <summary>
        /// Not cached: the title is localized and evaluated on each read.
        /// </summary>
        public string Title
        {
            get
            {
                var report = RomUtils.GetReportFromComponent(_reportItem);
                // The key joins item name, plot name and legend type, e.g.
                // Chart1.Plot1.Size.Title. Without a report item, the raw definition title is
                // used.
                var expr = _reportItem == null ? _legendOption.Title : RomUtils.GetLocalizedValue(report, _reportItem.Name + "." + _series.Name + "." + _legendOption.LegendType.ToString() + ".Title", _legendOption.Title, ExpressionInfo.FromString);
                var result = _expressionEvaluator.Evaluate(expr)?.ToString();
                return result;
            }
        }

        public IStyle TitleStyle => _titleStyle ?? (_titleStyle = _styleEvaluatorFactory.CreateStyleEvaluator(_legendOption.TitleStyle, _expressionEvaluator));

        public double? MaxWidth => _legendOption.MaxWidth;

        public double? MaxHeight => _legendOption.MaxHeight;

        public IPointCollection<IPlotLegendPoint> PointCollection => _pointCollection;

        /// <summary>
        /// Only shape and size legends carry an icon color. It is evaluated on each read, and any
        /// other legend type gives null.
        /// </summary>
        public string IconColor
        {
            get
            {
                if (_legendOption is ShapeLegendSeries shapeLegendSeries)
                {
                    return _expressionEvaluator.Evaluate(shapeLegendSeries.IconColor)?.ToString();
                }
                else if (_legendOption is SizeLegendSeries sizeLegendSeries)
                {
                    return _expressionEvaluator.Evaluate(sizeLegendSeries.IconColor)?.ToString();
                }
                return null;
            }
        }

        public LegendMode Mode => _legendOption.Mode;

        /// <summary>
        /// Built from a size legend's range list and cached. An empty list returns null without
        /// caching, and non-size legends or a null list also give null.
        /// </summary>
        public IItemCollection<ILegendRangeOption> RangeOptions
        {
            get
            {
                if (_rangeOptions != null) return _rangeOptions;
                var sizeLegend = _legendOption as SizeLegendSeries;
                if (sizeLegend?.RangeOptions != null)
                {
                    if (sizeLegend.RangeOptions.Count == 0) return null;
                    // Each entry keeps only its upper bound and title.
                    _rangeOptions = sizeLegend.RangeOptions.Select(a => new LegendRangeOptionItem(a.To, a.Title)).ToItemCollection();
                }
                return _rangeOptions;
            }
        }

        public LegendType Type => _legendOption.LegendType;
    }

    /// <summary>
    /// Immutable pair of a range's upper bound and its title.
    /// </summary>
    internal class LegendRangeOptionItem : ILegendRangeOption
    {
        private readonly double _to;
        private readonly string _title;

        public LegendRangeOptionItem(double to, string title)
        {
            _to = to;
            _title = title;
        }

        public double To => _to;

        public string Title => _title;
    }
}
