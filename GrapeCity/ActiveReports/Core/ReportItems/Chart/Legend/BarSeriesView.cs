/*
 * Builds the view for each point of a bar series and works out the bar's bottom and top widths.
 * Polygonal and radial axis modes get column-style point views. In other modes, the global bar
 * option's funnel type and the resolved widths decide between the funnel shapes and a plain bar.
 * The widths are resolved once from the plot bar option and then the global bar option, clamped to
 * 0..1 and cached. The cluster name and index in the cluster are stored here for code that places
 * bars side by side.
 */
using System;
using GrapeCity.ActiveReports.Core.Data.Evaluation;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarSeriesView<T0, T1> : CartesianSeriesView2<T0, T1, IFunnelLayout>, ICartesianSeriesView, ISeriesView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable, IAnnotationTarget, IAnnotationHost, ISelectableView, ISwapAxesProvider, IAxisModeProvider, CartesianSeriesView where T0 : SeriesDefinition where T1 : CartesianGroupView, IDefinitionProvider<T0>
    {
        /// <summary>
        /// Null until first read; after that each width stays cached for the life of the view, so
        /// later option changes are not picked up.
        /// </summary>
        private double? barBottomWidth;

        private double? barTopWidth;

        /// <summary>
        /// Stored position of this series among the bars of its cluster. It is set from outside and
        /// only read back here.
        /// </summary>
        private double barIndexInCluster = 0d;

        private string cluster = "";

        public BarSeriesView(T1 plotRuntimeContext, SeriesData parent) : base(plotRuntimeContext, parent)
        {
        }

        /// <summary>
        /// Axis mode is checked first, so radial and polygonal charts never get funnel shapes,
        /// whatever the funnel type.
        /// </summary>
        protected override IFunnelLayout CreatePointView(ICartesianSeriesView shapeView, CartesianPointData pointModelQuery)
        {
            var axisMode = _getAxisMode();
            if (axisMode == AxisMode.Polygonal || axisMode == AxisMode.Radial)
            {
                return CreateColumnView(shapeView, pointModelQuery);
            }
            if (_isFunnel())
            {
                var barOption = _globalBarOption();
                var funnelType = (barOption != null) ? barOption.funnelType : FunnelType.Default;
                // With the default funnel type, a funnel appears only when bottom and top widths
                // differ. For example, 0.8 at the bottom and 0.2 at the top give a trapezoid,
                // while equal widths fall through to a plain bar.
                if (funnelType == FunnelType.Default && _barBottom() != _barTop())
                {
                    return CreateTrapezoidView(shapeView, pointModelQuery);
                }
                else
                    if (funnelType == FunnelType.Rectangle)
                {
                    return CreateRectangleView(shapeView, pointModelQuery);
                }
                else
                    if (funnelType == FunnelType.Triangle)
                {
                    return CreateTriangleView(shapeView, pointModelQuery);
                }
                else
                    if (funnelType == FunnelType.DoubleFunnel)
                {
                    return CreateDoubleFunnelView(shapeView, pointModelQuery);
                }
            }
            // This is reached for non-funnel series, and also for a funnel type that matches none
            // of the branches above.
            return CreateBarView(shapeView, pointModelQuery);
        }

        protected IFunnelLayout CreateBarView(ICartesianSeriesView shapeView, CartesianPointData pointModelQuery)
        {
            // The point index is the number of point views that already exist, so each new point
            // gets the next index in order.
            return new BarItem(shapeView, pointModelQuery, shapeView._getCartesianPointViews().Count, GetCartesianPlotView()._pointViewLayouter);
        }

        protected DonutPointView CreateColumnView(ICartesianSeriesView shapeView, CartesianPointData pointModelQuery)
        {
            // Radial mode gets one view type, and the only other mode that reaches here,
            // polygonal, gets the other. Both share the plot's point layouter.
            if (_getAxisMode() == AxisMode.Radial)
            {
                return new PointViewBase(shapeView, pointModelQuery, shapeView._getCartesianPointViews().Count, GetCartesianPlotView()._pointViewLayouter);
            }
            return new DataLabelLayoutBase(shapeView, pointModelQuery, shapeView._getCartesianPointViews().Count, GetCartesianPlotView()._pointViewLayouter);
        }

        protected AltAttachmentHost CreateTrapezoidView(ICartesianSeriesView shapeView, CartesianPointData pointModelQuery)
        {
            return new FunnelShape(shapeView, pointModelQuery, shapeView._getCartesianPointViews().Count);
        }

        protected AltAttachmentHost CreateRectangleView(ICartesianSeriesView shapeView, CartesianPointData pointModelQuery)
        {
            return new BaselineBarSeries(shapeView, pointModelQuery, shapeView._getCartesianPointViews().Count);
        }

        protected AltAttachmentHost CreateTriangleView(ICartesianSeriesView shapeView, CartesianPointData pointModelQuery)
        {
            return new BarSeries(shapeView, pointModelQuery, shapeView._getCartesianPointViews().Count);
        }

        protected AltAttachmentHost CreateDoubleFunnelView(ICartesianSeriesView shapeView, CartesianPointData pointModelQuery)
        {
            return new BarPointView(shapeView, pointModelQuery, shapeView._getCartesianPointViews().Count);
        }

        /// <summary>
        /// Uses the same rules as CreatePointView, so this returns true exactly when a funnel shape
        /// is built in non-radial, non-polygonal modes.
        /// </summary>
        public bool _isFunnel()
        {
            var barOption = _globalBarOption();
            var funnelType = (barOption != null) ? barOption.funnelType : FunnelType.Default;
            if (funnelType == FunnelType.Default && _barBottom() != _barTop())
            {
                return true;
            }
            else
                if (funnelType == FunnelType.Rectangle)
            {
                return true;
            }
            else
                if (funnelType == FunnelType.Triangle)
            {
                return true;
            }
            else
                if (funnelType == FunnelType.DoubleFunnel)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Bar settings from the chart-wide config option. The result can be null, and every caller
        /// checks for that.
        /// </summary>
        public IFunnelBar _globalBarOption()
        {
            return _getDefinition()._getDvConfigOption().bar;
        }

        /// <summary>
        /// Bar settings from this plot's own config. The result can be null, and the width methods
        /// check for that.
        /// </summary>
        public IPlotBarOption _plotBarOption()
        {
            return _getDefinition()._plotConfigOption.bar;
        }

        /// <summary>
        /// The first value found wins, in this order: the plot's bottom width, the global bottom
        /// width, the plot's width, then the global width.
        /// </summary>
        public double _barBottom()
        {
            if (barBottomWidth.HasValue)
            {
                return barBottomWidth.Value;
            }

            var barProp = _globalBarOption();

            var bar2DProp = _plotBarOption();

            double? width = (bar2DProp != null) ? bar2DProp.bottomWidth : null;
            if (!width.HasValue)
            {
                if (barProp != null)
                {
                    width = barProp.bottomWidth;
                }
            }
            if (!width.HasValue)
            {
                if (bar2DProp != null)
                {
                    width = bar2DProp.width;
                }
            }
            if (!width.HasValue)
            {
                if (barProp != null)
                {
                    width = barProp.width;
                }
            }
            // Clamps to the 0..1 range. For example, a plot width of 1.4, with no bottom widths
            // set, is cached as 1, and -0.2 becomes 0.
            if (width.HasValue && !double.IsNaN(width.Value))
            {
                if (width.Value > 1)
                {
                    width = 1;
                }
                if (width.Value < 0)
                {
                    width = 0;
                }
                barBottomWidth = width.Value;
            }
            else
            {
                // A missing or NaN width falls back to the stored default instead of being
                // clamped.
                barBottomWidth = EmbeddedArrays.GetDouble(56);
            }
            return barBottomWidth.Value;
        }

        /// <summary>
        /// Same lookup order and clamping as the bottom width, but reads the top-width fields
        /// first.
        /// </summary>
        public double _barTop()
        {
            if (barTopWidth.HasValue)
            {
                return barTopWidth.Value;
            }

            var barProp = _globalBarOption();

            var bar2DProp = _plotBarOption();

            double? width = (bar2DProp != null) ? bar2DProp.topWidth : null;
            if (!width.HasValue)
            {
                if (barProp != null)
                {
                    width = barProp.topWidth;
                }
            }
            if (!width.HasValue)
            {
                if (bar2DProp != null)
                {
                    width = bar2DProp.width;
                }
            }
            if (!width.HasValue)
            {
                if (barProp != null)
                {
                    width = barProp.width;
                }
            }
            if (width.HasValue && !double.IsNaN(width.Value))
            {
                if (width.Value > 1)
                {
                    width = 1;
                }
                if (width.Value < 0)
                {
                    width = 0;
                }
                barTopWidth = width.Value;
            }
            else
            {
                barTopWidth = EmbeddedArrays.GetDouble(56);
            }
            return barTopWidth.Value;
        }

        protected override void LayoutCore(IChartRenderer e, IRectangle dataModel, IRenderContext services)
        {
            base.LayoutCore(e, dataModel, services);
        }

        /// <summary>
        /// The cluster index and cluster name are plain stored values, with no checks on what is
        /// set.
        /// </summary>
        public double _getBarIndexInCluster()
        {
            return barIndexInCluster;
        }

        public void _setBarIndexInCluster(double indexInCluster)
        {
            barIndexInCluster = indexInCluster;
        }

        public string _getCluster()
        {
            return cluster;
        }

        public void _setCluster(string cluster)
        {
            this.cluster = cluster;
        }
    }
}
