/*
 * Places data labels, such as slice labels, for a plot view and decides which of them to hide.
 * Initialize wraps each DataLabelView3 in a LabelEntry, records the starting positions and the
 * visible point shapes, and reads the inner plot area from the render context. It must run before
 * _layout, which reads those lists. Each _layout call starts the animation once, through the
 * animator's requestAnimationFrame or directly through _loop when there is no animator or control.
 * It then hides labels that leave the plot area, updates every label and invokes the callback.
 */
using GrapeCity.DataVisualization.Label;
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// 文字ラベルを描画するためのクラスです。 スライスラベルなどで使用されています。.
    /// </summary>
    internal partial class ChartItemLayout : IChartElement4, ILayoutable2
    {
        private readonly IPlotView _plot;

        private List<LabelEntry> _labels;

        /// <summary>
        /// Positions captured in Initialize, in the same order as _labels; _instantStabilize
        /// compares by index, so both lists must come from the same Initialize call.
        /// </summary>
        private List<IPoint2> _initialPositions;

        private readonly IDataLabelPlacement _options;

        private IRectangle _plotAreaRect;

        /// <summary>
        /// Plot rectangle seen by the previous _layout; when it is null, the next _layout treats
        /// the size as changed.
        /// </summary>
        private IRectangle _lastRect;

        private List<IShape> _pointShapes;

        private double _elapsed;

        private bool _animationStarted;

        /// <summary>
        /// One-shot flag set by _setNoAnimation and cleared by the next _layout, which on that pass
        /// also tests overlap with axis labels.
        /// </summary>
        private bool _noAnimation;

        private double? _startTime;

        private readonly double _timeout;

        /// <summary>
        /// コンストラクタです。 ラベルの情報を保持するオプションとチャート描画エンジンを設定します。.
        /// </summary>
        /// <param name="coordinate">The coordinate.</param>
        /// <param name="options">The options.</param>
        public ChartItemLayout(IPlotView coordinate, IDataLabelPlacement options)
        {
            _pointShapes = new List<IShape>();
            _animationStarted = false;
            _noAnimation = false;
            _plot = coordinate;
            _options = options;
            _elapsed = EmbeddedArrays.GetDouble(0);
            // _timeout is read once here from EmbeddedArrays and is never reassigned.
            _timeout = EmbeddedArrays.GetDouble(58);
        }

        /// <summary>
        /// inits the specified labels.
        /// </summary>
        /// <param name="labels">The labels.</param>
        /// <param name="chart">The chart.</param>
        public void Initialize(List<DataLabelView3> labels, IRenderContext chart)
        {
            // Calling Initialize again discards earlier entries and clears _startTime and
            // _lastRect. _animationStarted is left set, so no new animation frame is requested.
            _labels = ArrayExtensions.Map(labels, x => new LabelEntry(x));
            _initialPositions = ArrayExtensions.Map(_labels, x => x.position());
            _pointShapes = _collectPointShapes(_plot);
            _elapsed = EmbeddedArrays.GetDouble(0);
            _plotAreaRect = chart._innerPlotAreaRect;
            _startTime = null;
            _noAnimation = false;
            _lastRect = null;
        }

        /// <summary>
        /// Layouts the specified callback.
        /// </summary>
        /// <param name="callback">The callback.</param>
        /// <param name="chart">The chart.</param>
        public void _layout(RenderAction callback, IRenderContext chart)
        {
            // The start-up block runs on the first pass after Initialize or when the plot
            // rectangle has changed since the last pass. _startTime keeps the time of the first
            // such pass.
            if (_lastRect == null || _lastRect.equalsWith(_plot._rectangle()) == false)
            {
                if (_startTime == null)
                {
                    _startTime = ScriptDate.Now();
                }

                _lastRect = _plot._rectangle();
                // The animation is started at most once per instance; later size changes only
                // refresh _lastRect.
                if (_animationStarted == false)
                {
                    _animationStarted = true;
                    var dv = _plot._getLayoutView()._getPlotAreaView()._getDvView();
                    var control = ChartOwnerHelper._control(dv);
                    var animator = AnimationHost.a(dv);
                    if (animator == null || control == null)
                    {
                        // fallback
                        _loop();
                    }
                    else
                    {
                        animator.requestAnimationFrame(this, control);
                    }
                }
            }

            // Axis-label overlap is checked only on the single pass that follows _setNoAnimation.
            bool includeReferencePoints = false;
            if (_noAnimation)
            {
                _noAnimation = false;
                includeReferencePoints = true;
            }

            IRectangle area = _plotAreaRect;
            foreach (var label in _labels)
            {
                // Every label is reset to shown first, so hidden state from an earlier pass never
                // carries over; invisible labels are always hidden.
                label.hidden = false;
                if (!label.visible)
                {
                    label.hidden = true;
                    continue;
                }

                // Labels without a shape skip both tests and stay shown.
                var shape = label.shape();
                if (shape != null)
                {
                    bool hidden = false;
                    IRectangle box = label.box();
                    // Crossing any edge hides the label. For example, with area.right at 200, a
                    // box whose right edge is 201 is hidden even though the rest of it fits.
                    if (box.bottom > area.bottom || box.left < area.left || box.right > area.right || box.top < area.top)
                    {
                        hidden = true;
                    }
                    else
                    {
                        if (includeReferencePoints)
                        {
                            // The axis label rectangles are collected again for each label tested,
                            // and the first rectangle that intersects the label's shape hides it.
                            var rs = _collectAxisLabelRectangles(_plot);
                            foreach (var r in rs)
                            {
                                if (GeometryHelper2._whetherIntersect(r, shape))
                                {
                                    hidden = true;
                                    break;
                                }
                            }
                        }
                    }

                    label.hidden = hidden;
                }
            }

            foreach (var label in _labels)
            {
                // update runs for every label, invisible ones included, only after all hidden
                // flags are set.
                label.update();
            }

            callback();
        }

        /// <summary>
        /// Sets the no animation.
        /// </summary>
        private void _setNoAnimation()
        {
            _noAnimation = true;
        }

        private bool _needsStabilizing()
        {
            return false;
        }

        private void _instantStabilize(List<LabelEntry> labels)
        {
            // Only in ShowAlways mode, each line is first turned off and then turned back on when
            // the current position is non-null and differs from the initial position at the same
            // index. A label still at its start point gets no line.
            if (_options.connectingLineType == ConnectingLineType.ShowAlways)
            {
                int i = 0;
                while (i < labels.Count)
                {
                    ArrayExtensions.Get(labels, i).label.showConnectingLine = false;
                    var position = ArrayExtensions.Get(labels, i).position();
                    if (position != null)
                    {
                        if (position.equalsWith(ArrayExtensions.Get(_initialPositions, i)) == false)
                        {
                            ArrayExtensions.Get(labels, i).label.showConnectingLine = true;
                        }
                    }

                    i++;
                }
            }
        }

        private bool _stillMoved(LabelEntry item)
        {
            // True when the velocity magnitude is below the threshold read from EmbeddedArrays.
            return item.velocity._magnitude() < EmbeddedArrays.GetDouble(61);
        }

        private bool _needsConnectingLine(LabelEntry item)
        {
            // Auto position alone is enough. Otherwise both placements must be Auto, so having
            // only one Auto placement returns false.
            if (item.label.option.position == LabelPosition.Auto)
            {
                return true;
            }

            if (item.label.option.xPlacement == LabelPlacement.Auto && item.label.option.yPlacement == LabelPlacement.Auto)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Boundsforshapess the specified shape.
        /// </summary>
        /// <param name="shape">The shape.</param>
        /// <returns>The bounds.</returns>
        private List<IPoint2> _boundsForShapes(RotatedRectangle shape)
        {
            var lt = shape.leftTop;
            var rt = shape.rightTop;
            var rb = shape.rightBottom;
            var lb = shape.leftBottom;
            // Eight points go around the rectangle, each corner followed by the midpoint of the
            // edge to the next corner. For example, lt (0,0) and rt (10,0) give (5,0).
            return new List<IPoint2>
            {
                lt,
                GeometryFactory.buildPoint((lt.x + rt.x) / 2, (lt.y + rt.y) / 2),
                rt,
                GeometryFactory.buildPoint((rt.x + rb.x) / 2, (rt.y + rb.y) / 2),
                rb,
                GeometryFactory.buildPoint((rb.x + lb.x) / 2, (rb.y + lb.y) / 2),
                lb,
                GeometryFactory.buildPoint((lt.x + lb.x) / 2, (lt.y + lb.y) / 2)
            };
        }

        private List<IShape> _collectPointShapes(IPlotView coordinate)
        {
            List<IShape> result = new List<IShape>();
            coordinate._traversePointView<IHitItem>(delegate(IPointView2 pointView, IHitItem args)
            {
                // Hidden points and points without a shape are left out of the result.
                if (pointView._isVisible() == false)
                {
                    return;
                }

                var shape = pointView._shape();
                if (shape != null)
                {
                    ArrayExtensions.Append(result, new[] { shape });
                }
            }, null);
            return result;
        }

        private List<RotatedRectangle> _collectAxisLabelRectangles(IPlotView coordinate)
        {
            List<RotatedRectangle> result = new List<RotatedRectangle>();
            ICoordinateSystemView view = coordinate._coordinateSystemView();
            // Coordinate system views that do not implement IAxisViewTraverser yield an empty
            // list.
            if (view is IAxisViewTraverser traverser)
            {
                traverser._traverseAxisView<IHitItem>(delegate(IAxisView axisView, IHitItem args)
                {
                    // Hidden axes and axes whose _position is 0 contribute no rectangles.
                    if (axisView._isVisible() == false || axisView._position() == 0)
                    {
                        return;
                    }

                    ((ILabelTraversal)axisView)._traverseLabelView<IHitItem>(delegate(ITextLabelView labelView, IHitItem labelArgs)
                    {
                        // Only visible labels implementing IAxisLabelView are kept. Their
                        // _getRotatedRectangle result is cast to RotatedRectangle, so it must be
                        // one, or the cast throws.
                        if (labelView._isVisible() == false || labelView is IAxisLabelView == false)
                        {
                            return;
                        }

                        ArrayExtensions.Append(result, new[] { (RotatedRectangle)(labelView as IAxisLabelView)._getRotatedRectangle() });
                    }, null);
                }, null);
            }

            return result;
        }

        private void _onAnimationFrame()
        {
            // Frames from the animator run the same _loop that _layout calls directly when no
            // animator or control exists.
            _loop();
        }
    }
}
