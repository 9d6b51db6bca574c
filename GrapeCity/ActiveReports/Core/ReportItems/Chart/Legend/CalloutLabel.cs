/*
 * Places a callout's data label and its connector from the anchor points of the point view.
 * LayoutCore runs first: it stops when the top-start or bottom-start anchor is missing, reads
 * offset and placement from LabelModel, and measures the text. _getTextPosition then turns Auto,
 * Inside and Outside, together with the sign of the offset, into a concrete Inside or Outside
 * side, checked against the plot rectangle. __LayoutPointMarkerLabels uses that side to set the
 * connector's _startPoint and _endPoint and lays the text out inside the data-labels rectangle.
 * _isVisible uses the same anchor check, so a label without anchors is neither drawn nor laid out.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    #region CalloutLabel

    internal class CalloutLabel<TParent, TOptions> : LabelBase<TParent, TOptions> where TParent : ICalloutAnchors where TOptions : DataLabelModel
    {
        #region Constructor

        /// <summary>
        /// Create a new CalloutLabel
        /// </summary>
        /// <param name="parent">Anchors of the callout the label belongs to</param>
        /// <param name="text">Text content of the label</param>
        /// <param name="options">Data label options used to place the label</param>
        public CalloutLabel(TParent parent, ITextContent text, TOptions options) : base(parent, text, options)
        {
        }

        #endregion

        /// <summary>
        /// laPosition must already be resolved by _getTextPosition, because Inside and Outside are
        /// the only values this method treats differently and anything other than Center counts as
        /// Outside. On return, _startPoint (_l) sits on the anchor edge, _endPoint (_tc) sits at
        /// the text edge nearest the marker, and the text rectangle has been passed to the text
        /// view.
        /// </summary>
        private void __LayoutPointMarkerLabels(IChartRenderer context, IRenderContext dataLabels, TextPosition laPosition, Placement placement,
            double offset, ISize size, IRectangle bounds)
        {
            var _this = this.PointView;
            // An empty rectangle stands in for a missing middle rectangle, so the Left/Right width
            // arithmetic below can never dereference null.
            IReadOnlyRectangle markerRect = _this._getMiddleRect() ?? EmptyRectangleFactory._buildEmptyRectangle();

            IPoint2 TextPoint;

            IReadOnlyPoint _TopStart;
            IReadOnlyPoint _BottomStart;
            IReadOnlyPoint _BottomEnd;
            IReadOnlyPoint _TopEnd;

            IPoint2 _tc; // end point
            IPoint2 _l; // start point
            IPoint2 _m; // middle

            _TopStart = _this._getTopStart();
            _TopEnd = _this._getTopEnd();
            _BottomStart = _this._getBottomStart();
            _BottomEnd = _this._getBottomEnd();

            // The midpoint of the two end anchors is the default for the text centre and for both
            // connector points. A placement outside the switch keeps all three points there.
            _m = GeometryFactory.buildPoint((_TopEnd.x + _BottomEnd.x) / 2, (_TopEnd.y + _BottomEnd.y) / 2);
            TextPoint = _m.clone();
            _tc = _m.clone();
            _l = _m.clone();

            // For Center the connector collapses to the midpoint, and the text moves only
            // sideways. For example, with the midpoint at x 95, a width of 20 and bounds.right at
            // 100, the text centre shifts to 90.
            if (laPosition == TextPosition.Center)
            {
                if (TextPoint.x + size.width / 2 > bounds.right)
                {
                    TextPoint.x = bounds.right - size.width / 2;
                }
                else if (TextPoint.x - size.width / 2 < bounds.left)
                {
                    TextPoint.x = bounds.left + size.width / 2;
                }
            }
            else
            {
                var isInside = laPosition == TextPosition.Inside;
                // The sign of the offset has already been folded into the Inside/Outside choice by
                // _getTextPosition, so from here on only its size matters.
                if (offset < 0)
                {
                    offset = -offset;
                }

                switch (placement)
                {
                    case Placement.Auto:
                    case Placement.Top:
                    case Placement.Bottom:
                        // Auto is treated as Top. The connector starts at the x of the midpoint
                        // and the y of the chosen start anchor.
                        var top = placement == Placement.Auto || placement == Placement.Top;
                        if (top)
                        {
                            _l.y = _TopStart.y;
                            _tc.y = _TopStart.y;
                        }
                        else
                        {
                            _l.y = _BottomStart.y;
                            _tc.y = _BottomStart.y;
                        }

                        // Top with Inside, or Bottom with Outside, runs the connector downward (y
                        // grows). The label's top edge rests on _tc and is clamped so the label
                        // ends at bounds.bottom.
                        if (top == isInside)
                        {
                            _tc.y += offset;
                            if (_tc.y + size.height > bounds.bottom)
                            {
                                _tc.y = bounds.bottom - size.height;
                            }

                            TextPoint.y = _tc.y + size.height / 2;
                        }
                        else
                        {
                            // This is the upward case. For example, with TopStart.y 100, offset 10
                            // and height 20, _tc.y is 90 and the text centre is 80. If bounds.top
                            // is 75, then 90 − 20 < 75, so _tc.y becomes 95 and the centre 85.
                            _tc.y -= offset;
                            if (_tc.y - size.height < bounds.top)
                            {
                                _tc.y = bounds.top + size.height;
                            }

                            TextPoint.y = _tc.y - size.height / 2;
                        }
                        break;

                    case Placement.Left:
                    case Placement.Right:
                        var isLeft = placement == Placement.Left;
                        if (isLeft)
                        {
                            // The connector starts on the left or right edge of the marker
                            // rectangle, half its width from the midpoint, and keeps the
                            // midpoint's y.
                            _l.x = _m.x - markerRect.width / 2;
                            _tc.x = _l.x;
                        }
                        else
                        {
                            _l.x = _m.x + markerRect.width / 2;
                            _tc.x = _l.x;
                        }

                        // Left with Inside, or Right with Outside, runs the connector rightward
                        // and clamps the label against bounds.right. The opposite pairs run
                        // leftward and clamp against bounds.left.
                        if (isInside == isLeft)
                        {
                            _tc.x += offset;
                            if (_tc.x + size.width > bounds.right)
                            {
                                _tc.x = bounds.right - size.width;
                            }

                            TextPoint.x = _tc.x + size.width / 2;
                        }
                        else
                        {
                            _tc.x -= offset;
                            if (_tc.x - size.width < bounds.left)
                            {
                                _tc.x = bounds.left + size.width;
                            }

                            TextPoint.x = _tc.x - size.width / 2;
                        }
                        break;
                }
            }

            // The connector points are stored before the text is laid out. The rectangle passed to
            // the text view is centred on TextPoint and has the measured size.
            this._startPoint = _l;
            this._endPoint = _tc;
            this._textView()._layout(context,
                GeometryFactory.buildRectangle(TextPoint.x - size.width / 2, TextPoint.y - size.height / 2, size.width, size.height),
                dataLabels);
        }


        /// <summary>
        /// Returns the layout position of the point data label relative to the point.
        /// </summary>
        /// <param name="laPosition">Input data label position.</param>
        /// <param name="placement">placement of the annotation.</param>
        /// <param name="markerRect">Marker rectangle of the point.</param>
        /// <param name="bounds">The boundary of the point data label.</param>
        /// <param name="offset">The input offset of the data label.</param>
        /// <param name="size">The size of the data label.</param>
        /// <returns>the layout position of the point data label relative to the point.</returns>
        TextPosition _getTextPosition(TextPosition laPosition, Placement placement, IReadOnlyRectangle markerRect, IRectangle bounds, double offset, ISize size)
        {
            // Center needs no resolving. Every other value is turned into Inside or Outside below.
            if (laPosition == TextPosition.Center)
            {
                return laPosition;
            }

            if (laPosition == TextPosition.Auto)
            {
                // A negative offset flips the sense of the test: the method reports which side
                // results once the distance is made positive by the layout.
                var isInverted = offset < 0;

                if (offset < 0)
                {
                    offset = -offset;
                }

                var _this = this.PointView;
                var _TopStart = _this._getTopStart();

                // Left and Right test against the centre x of the marker rectangle, while Top and
                // Bottom test against the top-start anchor's y.
                var _m = GeometryFactory.buildPoint(markerRect.left + markerRect.width / 2, markerRect.top + markerRect.height / 2);

                switch (placement)
                {
                    case Placement.Auto:
                    case Placement.Top:
                        // Auto falls back to Inside when there is no room above. For example, with
                        // TopStart.y 30, offset 10, height 25 and bounds.top 0, 30 − 10 − 25 = −5
                        // < 0, so the result is Inside.
                        if (!isInverted)
                        {
                            if (_TopStart.y - offset - size.height < bounds.top)
                            {
                                return TextPosition.Inside;
                            }
                            else
                            {
                                return TextPosition.Outside;
                            }
                        }
                        else
                        {
                            if (_TopStart.y + offset + size.height > bounds.bottom)
                            {
                                return TextPosition.Outside;
                            }
                            else
                            {
                                return TextPosition.Inside;
                            }
                        }

                    // Bottom measures the space below, starting from the top-start y.
                    case Placement.Bottom:
                        if (!isInverted)
                        {
                            if (_TopStart.y + offset + size.height > bounds.bottom)
                            {
                                return TextPosition.Inside;
                            }
                            else
                            {
                                return TextPosition.Outside;
                            }
                        }
                        else
                        {
                            if (_TopStart.y - offset - size.height < bounds.top)
                            {
                                return TextPosition.Outside;
                            }
                            else
                            {
                                return TextPosition.Inside;
                            }
                        }

                    // Left checks whether offset plus label width still fits left of the marker
                    // centre. If it does not, the label goes Inside.
                    case Placement.Left:
                        if (!isInverted)
                        {
                            if (_m.x - offset - size.width < bounds.left)
                            {
                                return TextPosition.Inside;
                            }
                            else
                            {
                                return TextPosition.Outside;
                            }
                        }
                        else
                        {
                            if (_m.x + offset + size.width > bounds.right)
                            {
                                return TextPosition.Outside;
                            }
                            else
                            {
                                return TextPosition.Inside;
                            }
                        }

                    // Right mirrors Left against bounds.right.
                    case Placement.Right:
                        if (!isInverted)
                        {
                            if (_m.x + offset + size.width > bounds.right)
                            {
                                return TextPosition.Inside;
                            }
                            else
                            {
                                return TextPosition.Outside;
                            }
                        }
                        else
                        {
                            if (_m.x - offset - size.width < bounds.left)
                            {
                                return TextPosition.Outside;
                            }
                            else
                            {
                                return TextPosition.Inside;
                            }
                        }
                }
            }
            else if (laPosition == TextPosition.Inside)
            {
                // An explicit Inside with a negative offset becomes Outside. The final else does
                // the reverse for Outside and for any other value.
                if (offset < 0)
                {
                    return TextPosition.Outside;
                }
                else
                {
                    return TextPosition.Inside;
                }
            }
            else
            {
                if (offset < 0)
                {
                    return TextPosition.Inside;
                }
                else
                {
                    return TextPosition.Outside;
                }
            }

            // Auto can only reach this line when its placement is not handled by the switch.
            return TextPosition.Auto;
        }

        /// <summary>
        /// Returns a boolean value specifying whether both the top start and the bottom start anchors of the point exist.
        /// </summary>
        private bool __HasAnchors()
        {
            // Only the two start anchors are checked; the end anchors are read without this check
            // during layout.
            var _this = this.PointView;
            var _TopStart = _this._getTopStart();
            var _BottomStart = _this._getBottomStart();

            if (_TopStart != null)
            {
                return _BottomStart != null;
            }

            return false;
        }

        /// <summary>
        /// Returns a boolean value specifying whether the point data label is visible. It is true if the point data label is visible.
        /// </summary>
        /// <returns>A boolean value specifying whether the point data label is visible. It is true if the point data label is visible.</returns>
        public override bool _isVisible()
        {
            // A label whose point lacks either start anchor is hidden before the base visibility
            // rules are consulted.
            if (!__HasAnchors())
            {
                return false;
            }

            return base._isVisible();
        }

        protected override void LayoutCore(IChartRenderer context, IRectangle bounds, IRenderContext dataLabels)
        {
            CartesianPlotView3 plotView;
            IRectangle labelsBounds;
            ISize layoutSize;
            double offset;
            TextPosition laPosition;
            Placement placement;
            TextPosition textPosition;
            TOptions options;

            // Nothing is laid out without anchors, so _startPoint and _endPoint keep whatever
            // values they had before.
            if (!__HasAnchors())
            {
                return;
            }

            IReadOnlyRectangle _middleRect;
            var _this = this.PointView;
            plotView = _this._getPlotView() as CartesianPlotView3;
            // The middle rectangle is only passed to _getTextPosition for its centre, and the
            // empty fallback keeps that call free of null.
            if (_this._getMiddleRect() != null)
            {
                _middleRect = _this._getMiddleRect();
            }
            else
            {
                _middleRect = EmptyRectangleFactory._buildEmptyRectangle();
            }

            options = LabelModel;
            offset = options.offset;
            placement = options.placement;
            laPosition = _position();
            // The width limit is maxWidth. The height limit is the large constant, so height does
            // not constrain the measured size.
            layoutSize = _measure(context, GeometryFactory.buildSize(maxWidth, 0x00ffffff))._size;
            labelsBounds = plotView._getLayoutView()._dataLabelsRectangle();
            // The side is chosen against the plot rectangle, but the layout below clamps against
            // the data-labels rectangle of the layout view, so the two bounds can differ.
            textPosition = _getTextPosition(laPosition, placement, _middleRect, plotView._rectangle(), offset, layoutSize);
            __LayoutPointMarkerLabels(context, dataLabels, textPosition, placement, offset, layoutSize, labelsBounds);
        }
    }

    #endregion
}
