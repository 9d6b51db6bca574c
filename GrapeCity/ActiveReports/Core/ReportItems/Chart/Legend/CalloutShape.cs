namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// A snapshot of the callout's geometry: the middle rectangle and the start and end points of
    /// the top and bottom lines. It is used to copy and compare shapes between redraws.
    /// </summary>
    internal class CalloutShape : PointsBase<ICalloutAnchors>, CandleShape, IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
    {
        #region Variables

        private IRectangle __rectangle;
        private IPoint2 __topLineStart;
        private IPoint2 __topLineEnd;
        private IPoint2 __bottomLineStart;
        private IPoint2 __bottomLineEnd;

        #endregion

        #region Constructor

        /// <summary>
        /// Create a new CalloutShape from the anchors of a callout.
        /// </summary>
        /// <param name="anchors">Anchors whose points and middle rectangle are copied.</param>
        public CalloutShape(ICalloutAnchors anchors) : base(anchors)
        {
            // Every anchor is copied when the shape is built, so later changes to the anchors do
            // not affect it. Missing anchors stay null.
            this.__rectangle = anchors._getMiddleRect() != null ? EmptyRectangleFactory._buildRectangleFromReadOnlyRectangle(anchors._getMiddleRect()) : null;
            this.__topLineStart = anchors._getTopStart() != null ? EmptyRectangleFactory._buildPointFromReadOnlyPoint(anchors._getTopStart()) : null;
            this.__topLineEnd = anchors._getTopEnd() != null ? EmptyRectangleFactory._buildPointFromReadOnlyPoint(anchors._getTopEnd()) : null;
            this.__bottomLineStart = anchors._getBottomStart() != null ? EmptyRectangleFactory._buildPointFromReadOnlyPoint(anchors._getBottomStart()) : null;
            this.__bottomLineEnd = anchors._getBottomEnd() != null ? EmptyRectangleFactory._buildPointFromReadOnlyPoint(anchors._getBottomEnd()) : null;
        }

        #endregion

        #region Methods

        /// <summary>
        /// Get the start point of the TopLine.
        /// </summary>
        public IPoint2 _getTopLineStart()
        {
            // The getters return the stored instance itself, so any change made through it also
            // changes this shape.
            return this.__topLineStart;
        }

        /// <summary>
        /// Set the start point of the TopLine.
        /// </summary>
        public void _setTopLineStart(IPoint2 value)
        {
            // Setters store a clone, so the caller's point stays separate from the shape. Null
            // clears the value.
            this.__topLineStart = value != null ? value.clone() : null;
        }

        /// <summary>
        /// Get the end point of the TopLine.
        /// </summary>
        public IPoint2 _getTopLineEnd()
        {
            return this.__topLineEnd;
        }

        /// <summary>
        /// Set the end point of the TopLine.
        /// </summary>
        public void _setTopLineEnd(IPoint2 value)
        {
            this.__topLineEnd = value != null ? value.clone() : null;
        }

        /// <summary>
        /// Get the start point of the BottomLine.
        /// </summary>
        public IPoint2 _getBottomLineStart()
        {
            return this.__bottomLineStart;
        }

        /// <summary>
        /// Set the start point of the BottomLine.
        /// </summary>
        public void _setBottomLineStart(IPoint2 value)
        {
            this.__bottomLineStart = value != null ? value.clone() : null;
        }

        /// <summary>
        /// Get the end point of the BottomLine.
        /// </summary>
        public IPoint2 _getBottomLineEnd()
        {
            return this.__bottomLineEnd;
        }

        /// <summary>
        /// Set the end point of the BottomLine.
        /// </summary>
        public void _setBottomLineEnd(IPoint2 value)
        {
            this.__bottomLineEnd = value != null ? value.clone() : null;
        }

        /// <summary>
        /// Get the rectangle of middle.
        /// </summary>
        public IRectangle _getRectangle()
        {
            return this.__rectangle;
        }

        /// <summary>
        /// Set the rectangle of middle.
        /// </summary>
        public void _setRectangle(IRectangle value)
        {
            this.__rectangle = value != null ? value.clone() : null;
        }

        /// <summary>
        /// Assigns all the properties from a input item to this item.
        /// </summary>
        /// <param name="item">Item to assign.</param>
        public override void _assign(IAnimationCache item)
        {
            {
                // Values are copied only from CandleShape items; any other item is ignored and
                // nothing changes. All five values are copied, nulls included.
                if (item is CandleShape)
                {
                    var _0 = (item as CandleShape);
                    {
                        _setTopLineEnd(_0._getTopLineEnd());
                    }
                }
            }
            {
                if (item is CandleShape)
                {
                    var _0 = (item as CandleShape);
                    {
                        _setTopLineStart(_0._getTopLineStart());
                    }
                }
            }
            {
                if (item is CandleShape)
                {
                    var _0 = (item as CandleShape);
                    {
                        _setBottomLineStart(_0._getBottomLineStart());
                    }
                }
            }
            {
                if (item is CandleShape)
                {
                    var _0 = (item as CandleShape);
                    {
                        _setBottomLineEnd(_0._getBottomLineEnd());
                    }
                }
            }
            {
                if (item is CandleShape)
                {
                    var _0 = (item as CandleShape);
                    {
                        _setRectangle(_0._getRectangle());
                    }
                }
            }
        }


        /// <summary>
        /// Returns a boolean value specifies whether input item has the same value with this item.
        /// </summary>
        /// <param name="item">Item to compare with.</param>
        /// <returns></returns>
        public override bool equalsWith(IAnimationCache item)
        {
            CandleShape _this;
            PointComparers pointEqCom;

            {
                // For a CandleShape, all four line points and the middle rectangle must match; the
                // base comparison is not used. Other items fall back to the base comparison.
                if (item is CandleShape)
                {
                    _this = item as CandleShape;
                    pointEqCom = PointComparers._pointEqualityComparer;
                    return pointEqCom._equalsWith(__topLineStart, _this._getTopLineStart()) && pointEqCom._equalsWith(__topLineEnd, _this._getTopLineEnd()) && pointEqCom._equalsWith(__bottomLineStart, _this._getBottomLineStart()) && pointEqCom._equalsWith(__bottomLineEnd, _this._getBottomLineEnd()) && RectangleComparers._rectangleEqualityComparer._equalsWith(__rectangle, _this._getRectangle());
                }
            }

            return base.equalsWith(item);
        }

        #endregion
    }
}
