/*
 * Places trendlines on OHLC charts, one per price component. _getDataSlices splits each group's
 * points into high, low, open and close slices. AddOverlayLabel keeps the slices that match the
 * configured or available fields, builds a trendline from the option's type string through
 * CreateTrendline, and adds it with its evaluated label to the item views. Curve-fit types become
 * OhlcTrendlineSeries with a forecast option; the other types become OhlcCartesianTrendline.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OhlcTrendlineOverlayView<T0, T1, T2> : TrendlineOverlayView<T0, T1, T2>
        where T0 : ICalloutPresenter
        where T1 : IChartData
        where T2 : IChartSeries, IDataSource<T1>
    {
        public OhlcTrendlineOverlayView(T0 trendline, T2 parent) :
            base(trendline, parent)
        {
        }

        /// <summary>
        /// Style applies only when the option's style sets no stroke and a label is set. An
        /// explicit stroke or a missing label turns it off.
        /// </summary>
        protected override bool IsStyleApplicable()
        {
            var ps = (IChartData)_getOption();
            if (((ps.style != null) && (ps.style.stroke != null)))
            {
                return false;
            }

            if ((ps.label == null))
            {
                return false;
            }

            return true;
        }

        protected override List<PointGroupDescriptor> _getDataSlices(GroupView parent)
        {
            // Passing true for splitOhlc gives each price component its own slice when the value
            // field is an OhlcDefinition.
            return new OhlcSeriesPointBuilder()._slice(parent._getCartesianGroupView(), GrapeCity.DataVisualization.Options.DetailLevel.Group, true);
        }

        protected override void AddOverlayLabel(PointGroupDescriptor pointSlice, GroupView parent)
        {
            // The group's y value definition tells which OHLC fields exist, and IsValueFieldMatch
            // checks each slice against it.
            var regressionField = parent._getCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
            if ((!IsValueFieldMatch(pointSlice, regressionField)))
            {
                return;
            }

            // Empty slices get no trendline. A null from CreateTrendline, for an unknown type,
            // adds nothing to the item views.
            if ((pointSlice._pointViews().Count > 0))
            {
                var r = CreateTrendline(parent, pointSlice, (IChartData)_getOption());
                if ((r != null))
                {
                    r._setLabel(EvaluateLabelText(pointSlice));
                    ArrayExtensions.Append(_itemViews(), r);
                }
            }
        }

        private ISeriesRenderable CreateTrendline(GroupView pv, PointGroupDescriptor point, IChartData ps)
        {
            // Matching is exact and case-sensitive, and any type outside the eleven listed returns
            // null. Where a branch reads a member through the as-cast, the option must implement
            // that interface; otherwise the cast gives null and the read throws.
            var type_ = ps.type;
            if ((type_ == "exponential"))
            {
                return new OhlcTrendlineSeries<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateExponential(ps as ILineSeriesSource), (ps as ILineSeriesSource).forecast);
            }
            else if ((type_ == "poly"))
            {
                return new OhlcTrendlineSeries<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreatePolynomial(ps as IBarChartData), (ps as IBarChartData).forecast);
            }
            else if ((type_ == "logarithmic"))
            {
                return new OhlcTrendlineSeries<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateLogarithmic(ps as ILinearTrend), (ps as ILinearTrend).forecast);
            }
            else if ((type_ == "power"))
            {
                return new OhlcTrendlineSeries<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreatePower(ps as IAreaSeriesSource), (ps as IAreaSeriesSource).forecast);
            }
            else if ((type_ == "movingStd"))
            {
                return new OhlcTrendlineSeries<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateMovingStd(ps as IForecastTrendline), (ps as IForecastTrendline).forecast);
            }
            else if ((type_ == "movingSum"))
            {
                return new OhlcTrendlineSeries<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateMovingSum(ps as IPolynomialTrend), (ps as IPolynomialTrend).forecast);
            }
            else if ((type_ == "movingVar"))
            {
                // The remaining types build OhlcCartesianTrendline, which takes no forecast
                // option.
                return new OhlcCartesianTrendline<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateMovingVar(ps as IPieSeriesSource));
            }
            else if ((type_ == "movingAvg"))
            {
                return new OhlcCartesianTrendline<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateMovingAverage(ps as IMovingAverage));
            }
            else if ((type_ == "stdDevPopulation"))
            {
                return new OhlcCartesianTrendline<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateStdDevPopulation(ps as RegressionOption));
            }
            else if ((type_ == "varPopulation"))
            {
                return new OhlcCartesianTrendline<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateVarPopulation(ps as IScatterChartData));
            }
            else if ((type_ == "median"))
            {
                return new OhlcCartesianTrendline<T1, T2, OhlcTrendlineOverlayView<T0, T1, T2>>(this, pv, point, CreateMedian(ps as IScatterSeriesSource));
            }

            return null;
        }

        /// <summary>
        /// Each creator passes on only some option values. Median, movingAvg, movingVar and
        /// varPopulation pass period; logarithmic and exponential pass intercept; movingSum passes
        /// order; poly passes order and intercept. StdDevPopulation, movingStd and power pass none.
        /// </summary>
        private ZmPeriodSeries CreateMedian(IScatterSeriesSource op)
        {
            return new ZmPeriodSeries(op.period);
        }

        private XgPeriodSeries CreateMovingAverage(IMovingAverage op)
        {
            return new XgPeriodSeries(op.period);
        }

        private MovingAverage CreateMovingVar(IPieSeriesSource op)
        {
            return new MovingAverage(op.period);
        }

        private WeightedMovingAverage CreateVarPopulation(IScatterChartData op)
        {
            return new WeightedMovingAverage(op.period);
        }

        private XrSeries CreateStdDevPopulation(RegressionOption op)
        {
            return new XrSeries();
        }

        private RegressionTrendline2 CreateMovingStd(IForecastTrendline op)
        {
            return new RegressionTrendline2();
        }

        private ExponentialFit CreateLogarithmic(ILinearTrend op)
        {
            return new ExponentialFit(op.intercept);
        }

        private PowerFit CreateExponential(ILineSeriesSource op)
        {
            return new PowerFit(op.intercept);
        }

        private LogarithmicFit CreateMovingSum(IPolynomialTrend op)
        {
            // The second argument is its type's default value, not a value read from the option.
            return new LogarithmicFit(op.order, default);
        }

        private ScaledFit CreatePolynomial(IBarChartData op)
        {
            return new ScaledFit(op.order, op.intercept);
        }

        private LinearFit CreatePower(IAreaSeriesSource op)
        {
            return new LinearFit();
        }

        /// <summary>
        /// A slice with no value field name never matches. Without a configured field, names of the
        /// form Item plus digits always match, and other names match only if they are among the
        /// OHLC components defined on the regression field. For example, with high and close
        /// defined, the high and close slices match while open and low do not. With a configured
        /// field, IndexOf on that field must find the name.
        /// </summary>
        protected override bool IsValueFieldMatch(PointGroupDescriptor pointSlice, IFilterableEncoding regressionField)
        {
            var trendlineValueFieldDefinition = pointSlice._valueField();
            var ps = (IChartData)_getOption();
            if ((trendlineValueFieldDefinition != null))
            {
                if ((ps.field == null))
                {
                    if (IsItemField(trendlineValueFieldDefinition))
                    {
                        return true;
                    }

                    var num = (GetOhlcFieldNames(regressionField as OhlcDefinition).IndexOf(trendlineValueFieldDefinition) < 0);
                    return !(num);
                }

                var num1 = ((ps.field.IndexOf(trendlineValueFieldDefinition) < 0));
                return !(num1);
            }

            return false;
        }

        private bool IsItemField(string name)
        {
            if (new JsRegExp("Item\\d+", "").Test(name))
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Names come in the order high, low, open, close, and each appears only when its field
        /// definition is set.
        /// </summary>
        private List<string> GetOhlcFieldNames(OhlcDefinition ohl)
        {
            var ret = new List<string>();
            if ((ohl._highFieldDefinition != null))
            {
                ArrayExtensions.Append(ret, "high");
            }

            if ((ohl._lowFieldDefinition != null))
            {
                ArrayExtensions.Append(ret, "low");
            }

            if ((ohl._openFieldDefinition != null))
            {
                ArrayExtensions.Append(ret, "open");
            }

            if ((ohl._closeFieldDefinition != null))
            {
                ArrayExtensions.Append(ret, "close");
            }

            return ret;
        }

        /// <summary>
        /// Returns null when no label is set. Otherwise the label template is parsed and evaluated
        /// against a TrendlineLabelContext for the slice, using the plot's plugins. Resolved parts
        /// are joined with no separator; if none resolve, the raw label text is returned.
        /// </summary>
        protected override string EvaluateLabelText(PointGroupDescriptor pointSlice)
        {
            var labelOption = _getOption().label;
            if ((labelOption == null))
            {
                return null;
            }

            var syntaxEngine = TemplateSyntaxEngine._defaultSyntaxEngine();
            var ast = syntaxEngine.parse(labelOption);
            var token = new TrendlineLabelContext(this, pointSlice._valueField(), _owner._stringFormatting());
            var pluginsDef = _owner._getPlotDefinition()._plotConfigOption.plugins;
            var evalRet = syntaxEngine.evaluate(ast, token, pluginsDef, _owner._getPlotDefinition()._pluginCollection);
            var stringArray = ResolveExpressionParts(evalRet);
            if ((stringArray != null))
            {
                return string.Join("", stringArray);
            }

            return labelOption;
        }
    }
}
