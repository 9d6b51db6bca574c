/*
 * Lays out, draws and hit-tests a parallel-coordinates plot, with one axis per category value and
 * series views supplied by a subclass. _attachCoordinateSystem builds the axis views; each axis
 * needs a matching dimension, and those dimensions are built lazily by GetLabelViews and cached
 * until _layoutData clears them. When the dimensions are built, point values are also remapped
 * onto each dimension's scale. LayoutCore gathers series views and then point views into one
 * visual list. Draw renders the axes, then the visual list sorted by the definition's comparer,
 * and keeps that list for hit testing.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Data.Article;
using GrapeCity.ActiveReports.Core.Data.Model;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Utility;
using GrapeCity.ActiveReports.Core.Utility.Common;
using GrapeCity.DataVisualization.Chart.Css;
using GrapeCity.DataVisualization.Chart.Designers;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Global;
using GrapeCity.DataVisualization.Chart.Models;
using GrapeCity.DataVisualization.Chart.Style.Builders;
using GrapeCity.DataVisualization.Diagnostics;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.Options;
using static GrapeCity.ActiveReports.Core.ReportItems.Chart.Utility.JavascriptHelper;
using static GrapeCity.DataVisualization.Chart.Internal.Helper;
using static GrapeCity.DataVisualization.Diagnostics.TraceEventHelper;
using SC = GrapeCity.ActiveReports.Core.ReportItems.Chart.SyntaxContracts;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Linq;

    internal abstract class ParallelChartView<D, PD, S> : PlotView<D, PD, ChartContext3>, IPlotView, IView, ParallelPlotView, ISwapAxesProvider, IParallelPlotModel, IPlotModel where D : ICoordinateSystemHostView where PD : PlotDefinition2 where S : ParallelSeriesView
    {
        /// <summary>
        /// Replaced as a whole on each _attachCoordinateSystem call; Draw renders these before any
        /// series or point view.
        /// </summary>
        private List<AxisView> axisViews;
        /// <summary>
        /// The list last passed to Draw; LayoutCore clears it, so until the next Draw, hit testing
        /// falls back to _visualViews.
        /// </summary>
        private List<IRenderable> renderedViews;
        /// <summary>
        /// Cache of one dimension per category value; null means GetLabelViews must rebuild it and
        /// reassign point values.
        /// </summary>
        private List<IDimension> dimensions;
        /// <summary>
        /// Built once in the constructor; layout, selection, point gathering and the series model
        /// list all iterate this same list.
        /// </summary>
        protected readonly List<S> seriesViews;
        private List<IRenderable> visualViews;

        public ParallelChartView(D a, PD b, ChartContext3 c)
          : base(a, b, c)
        {
            _visualViews = new List<IRenderable>();
            axisViews = new List<AxisView>();
            renderedViews = new List<IRenderable>();
            // CreateSeriesView is abstract and is called here from the base constructor, so a
            // subclass override runs before the subclass constructor body and cannot rely on
            // fields that body sets.
            seriesViews = CreateSeriesViews();
        }

        public bool _getSwapAxes()
        {
            return _definition._getSwapAxes();
        }

        protected override void _applyConditionFormattingRule(IConditionalFormattingRule rule)
        {
            switch (rule._option.type)
            {
                // Rules of the principal data-view type go to every series view instead of the
                // base handler.
                case DataViewTypes.i_principal:
                    var num = 0;
                    var parallelSeriesViews = _getParallelSeriesViews();

                    while (num < parallelSeriesViews.Length)
                    {
                        parallelSeriesViews[num]._applyConditionFormattingRule(rule);
                        num += 1;
                    }

                    break;

                default:
                    base._applyConditionFormattingRule(rule);
                    break;
            }
        }

        protected override void _afterApplyConditionFormattingRules()
        {
            // Each series view finishes its rule processing before the base class finishes its
            // own.
            var parallelSeriesViews = _getParallelSeriesViews();
            int i;

            for (i = 0; i < parallelSeriesViews.Length; ++i)
            {
                parallelSeriesViews[i]._afterApplyConditionFormattingRules();
            }

            base._afterApplyConditionFormattingRules();
        }

        protected override void _attachCoordinateSystem(List<IAxis2> axisOptionList)
        {
            // Only value-principal axis options are passed, and they are matched to category
            // values by position.
            axisViews = BuildAxisViews(dataSource._getCategoryValues(), axisOptionList.Where(m => m.type == AxisType.i_valuePrincipal).ToList());
        }

        public override void _layoutData()
        {
            // Clearing the cache makes the next GetLabelViews call rebuild the dimensions and
            // remap point values against the new layout data.
            dimensions = null;
            base._layoutData();
        }

        protected override void LayoutCore(IChartRenderer context, IRectangle boundingBox, IRenderContext axisView)
        {
            base.LayoutCore(context, boundingBox, axisView);

            // The old draw-order snapshot is discarded so hit testing does not use views from the
            // previous layout.
            renderedViews.Clear();
            _visualViews.Clear();

            // Series views are added before point views, so when hit testing walks _visualViews in
            // reverse, points are tested before their series.
            LayoutSeriesViews(context, boundingBox, axisView);

            foreach (var pointView in _getPointViews())
            {
                _visualViews.Add(pointView);
            }
        }

        protected void LayoutSeriesViews(IChartRenderer context, IRectangle boundingBox, IRenderContext axisView)
        {
            foreach (var seriesView in seriesViews)
            {
                _visualViews.Add(seriesView);
                seriesView._layout(context, boundingBox, axisView);
            }
        }

        protected List<AxisView> BuildAxisViews(CategoryValue[] categoryValues, List<IAxis2> axisOptionList)
        {
            var axisViewList = new List<AxisView>();

            for (var index = 0; index < categoryValues.Length; index++)
            {
                // Category values beyond the supplied options get a new AxisOption built from null
                // JSON and a null flag.
                var axisOption = index < axisOptionList.Count ? axisOptionList[index] : new AxisOption(default(JsonElement?), default(bool?));
                var categoryValue = categoryValues[index];
                var scaleDefinition = FindLabelView(categoryValue); // to make sure each axis has a corresponding scaleDefinition.

                if (scaleDefinition != null)
                {
                    var axisView = CreateAxisView(categoryValue, axisOption, scaleDefinition);

                    if (axisView != null)
                    {
                        axisViewList.Add(axisView);
                    }
                }
            }

            return axisViewList;
        }

        protected virtual AxisView CreateAxisView(CategoryValue categoryValue, IAxis2 axisOption, IDimension scale)
        {
            return new ParallelPlotSeries(this, axisOption, categoryValue, scale);
        }

        protected List<IDimension> GetLabelViews()
        {
            if (dimensions == null)
            {
                // Dimensions are built only when there is exactly one parallel value encoding;
                // with zero or several, the list stays empty, so FindLabelView returns null and no
                // axes are built.
                var genericValueEncodings = ((PlotDefinition2)dataSource._getDefinition())._getGenericEncodingsDefinition()._parallelValueEncodingDefinitions;
                var valueEncoding = genericValueEncodings.Length == 1 ? genericValueEncodings[0] : null;

                if (valueEncoding != null)
                {
                    // The field is set before AssignCategoryValues runs, because that method calls
                    // FindLabelView, which calls back into this method and must find the cache
                    // already filled.
                    dimensions = BuildLabelViews(valueEncoding, dataSource._getCategoryValues());
                    AssignCategoryValues();
                }
                else
                {
                    dimensions = new List<IDimension>();
                }
            }

            return dimensions;
        }

        protected IDimension FindLabelView(CategoryValue categoryValue)
        {
            var scaleDefinitions = GetLabelViews();
            // IndexOf gives -1 for a value that is not in the array, and the bounds check then
            // yields null.
            var index = Array.IndexOf(dataSource._getCategoryValues(), categoryValue);

            if (index >= 0 && index < scaleDefinitions.Count)
            {
                return scaleDefinitions[index];
            }
            return null;
        }

        protected List<IDimension> BuildLabelViews(IFilterableEncoding valueEncoding, CategoryValue[] parallelValues)
        {
            CategoryValue parallelValue = default;
            IDataFieldDefinition passedFieldDefinition = default;
            FieldEncoding fieldIterator = default;
            IDimension axisScale = default;
            IEncodingDefinitionProvider seriesDefinition = default;
            IDimension axisScaleDefinition = default;
            List<IDimension> scaleDefinitions = new List<IDimension>();
            AxisBuilder axisScaleFactory = new AxisBuilder();
            // Unlike _attachCoordinateSystem, this filter also requires a non-empty plots list;
            // any index past these options uses the coordinate system's parallel axis option,
            // which is null when that definition is not an AxisDefinition.
            List<IAxis2> axisOptionList = _getPlotDefinition()._axisOptions.Where(m => m.type == AxisType.i_valuePrincipal && m.plots != null && m.plots.Count > 0).ToList();
            ParallelAxisOption parallelAxisOption = _coordinateSystemView()._getDefinition() is AxisDefinition axisDefinition ? axisDefinition._getParallelAxisOption() : null;
            // The aggregate is taken from the encoding only when it is a value-field encoding.
            Aggregate? aggregate = valueEncoding is IValueFieldEncoding ? ((IValueFieldEncoding)valueEncoding)._aggregate : default(Aggregate);

            for (var index = 0; index < parallelValues.Length; index++)
            {
                IAxis2 axisOption = index < axisOptionList.Count ? axisOptionList[index] : parallelAxisOption;

                parallelValue = parallelValues[index];
                passedFieldDefinition = parallelValue._getDataFieldDefinition();
                // Each dimension gets a single-field encoding for its own category field, sharing
                // the exclude-nulls flag and sort of the value encoding.
                fieldIterator = new FieldEncoding(passedFieldDefinition, aggregate, valueEncoding._excludeNulls, null, valueEncoding._sortDefinition);
                axisScale = axisScaleFactory.build(fieldIterator, axisOption, _getParallelPlotDefinition());
                // The series definition uses the default scale type of the scale just built, so
                // AssignCategoryValues can later tell which kind of dimension it is.
                seriesDefinition = new SeriesDefinition2(valueEncoding, new List<IDataFieldDefinition> { passedFieldDefinition }, axisScale._getDefinition()._getDefaultScaleType(), _getParallelPlotDefinition());
                axisScaleDefinition = new DimensionMember(seriesDefinition, parallelValue._getLabel());
                scaleDefinitions.Add(axisScaleDefinition);
            }

            return scaleDefinitions;
        }

        protected void AssignCategoryValues()
        {
            foreach (IParallelPointView pointView in _filterPointViews())
            {
                var categoryValue = pointView._getCategoryValue();
                var dimension = FindLabelView(categoryValue);
                var value = pointView._getValue();

                // When the scale type is the enum default, raw values are matched against the
                // dimension's existing values. A match gives the point that value's number; for
                // example, with two values already present, a new raw value is numbered 3.
                if (dimension._getDefinition()._getDefaultScaleType() == default)
                {
                    var dimensionValues = dimension._dimensionValues();
                    var found = false;

                    foreach (var dimensionValue in dimensionValues)
                    {
                        if (ValueConverter2.AreEqual(dimensionValue.rawValue, value.rawValue))
                        {
                            value._updatevalue(dimensionValue._value());
                            found = true;

                            break;
                        }
                    }

                    if (!found)
                    {
                        // The new number is set on the point and also on a fresh DataValue2
                        // holding the same raw value, and that copy is added to the dimension so
                        // later equal raw values match it.
                        value._updatevalue(new double?(dimensionValues.Count + 1));

                        var newValue = new DataValue2(value.rawValue, null, null);
                        newValue._updatevalue(value._value());
                        dimension._addValue(newValue);
                    }
                }
                else
                {
                    var numericValue = value._value();

                    // For other scale types, only points with a non-null, non-NaN number are added
                    // to the dimension.
                    if (numericValue.HasValue && !double.IsNaN(numericValue.GetValueOrDefault()))
                    {
                        dimension._addValue(value);
                    }
                }
            }
        }

        protected List<S> CreateSeriesViews()
        {
            S s;
            var list = new List<S>();
            var seriesList = dataSource._getSeriesList();

            for (var i = 0; i < seriesList.Length; ++i)
            {
                var series = seriesList[i];

                // A null from CreateSeriesView drops that data series, so seriesViews may hold
                // fewer entries than the data source.
                if ((s = CreateSeriesView(series)) != null)
                {
                    list.Add(s);
                }
            }

            return list;
        }

        protected abstract S CreateSeriesView(DataSeries2 p0);

        public override IHitTestResult _hitTest(IPoint2 sender, int zLevel, IPredicate<IHitTestResult> paramsFn)
        {
            // Views on another z-level are never hit here or in the base class.
            if (_zLevel != zLevel)
            {
                return null;
            }

            // The draw-order list is used once Draw has run; otherwise the layout-order list is
            // used.
            var visualViews = renderedViews.Count > 0 ? renderedViews : _visualViews;

            // Walking backwards tests the last-drawn, top-most view first and returns the first
            // hit.
            for (var num = visualViews.Count - 1; num >= 0; num--)
            {
                var visualView = visualViews[num];
                var visualViewCoverData = visualView._hitTest(sender, zLevel, paramsFn);

                if (visualViewCoverData != null)
                {
                    return visualViewCoverData;
                }
            }

            return base._hitTest(sender, zLevel, paramsFn);
        }

        public List<IRenderable> _visualViews
        {
            get
            {
                return visualViews;
            }
            private set
            {
                visualViews = value;
            }
        }

        public PlotDefinition2 _getParallelPlotDefinition()
        {
            return _definition;
        }

        public ChartContext3 _getParallelPlotDataModel()
        {
            return dataSource;
        }

        public List<AxisView> _getAxisViews()
        {
            return axisViews;
        }

        public ParallelSeriesView[] _getParallelSeriesViews()
        {
            // A new array is built on each call, so changes to it do not affect seriesViews.
            return seriesViews.Cast<ParallelSeriesView>().ToArray();
        }

        public override List<IPointView2> _getPointViews()
        {
            var list = new List<IPointView2>();

            foreach (var t in seriesViews)
            {
                // Gathers the point views of each series, in series order, into one flat list.
                t._traversePointView<IHitItem>((a, ___) => list.Add(a), null);
            }

            return list;
        }

        public override bool _hasSelection()
        {
            foreach (var t in seriesViews)
            {
                // One series with a selection is enough for the whole plot to report one.
                if (t._hasSelection())
                {
                    return true;
                }
            }

            return false;
        }

        public override void Draw(IChartRenderer context, IRenderContext clipRect)
        {
            // Axes are drawn first, so series and points appear on top of them.
            foreach (var t in _getAxisViews())
            {
                t._render(context, clipRect);
            }

            var list = _visualViews.ToList();
            IComparer2<IView> reportItemOrderComparer;

            // renderedViews refers to this same list object, so any in-place reordering by
            // SortWith is also what hit testing sees.
            renderedViews = list;
            reportItemOrderComparer = _definition._visualViewOrderComparer;

            if (reportItemOrderComparer != null)
            {
                // Without a comparer, views are drawn in layout order: series views, then point
                // views.
                ArrayExtensions.SortWith(list, (b, c) => reportItemOrderComparer._compare(b, c));
            }

            for (var n = 0; n < list.Count; n++)
            {
                var visualView = list[n];
                visualView._render(context, clipRect);
            }
        }

        public override IInterfaceQueryable queryInterface(string interfaceName)
        {
            // A lookup by this interface name returns the view itself; any other name is passed to
            // the base class.
            if (interfaceName == "IParallelPlotView")
            {
                return this;
            }

            return base.queryInterface(interfaceName);
        }

        public List<ParallelSeriesModel> seriesList
        {
            get
            {
                // A new list is built on each get, and series views whose conversion returns null
                // are left out.
                var list = new List<ParallelSeriesModel>();

                foreach (var itemView in seriesViews)
                {
                    var item = ParallelModelConverter._toParallelSeriesModel(itemView);
                    if(item != null)
                    {
                        list.Add(item);
                    }
                }

                return list;
            }
        }
    }
}
