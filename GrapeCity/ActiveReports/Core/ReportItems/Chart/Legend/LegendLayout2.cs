/*
 * Sizes and places a group of legend views inside a container rectangle, driven by an
 * IPositionedItem that gives fractional left and top offsets, group padding and group alignment.
 * LayoutGroups sums the views' sizes along the group's direction, limits the cross size when there
 * are several legends, sets the group rectangle at the origin and then aligns it in the container.
 * AlignGroupRectangle produces outterRect, the padded group, with the view's own rectangle inside
 * it offset by the padding. CloneSize gives the space left to items after offsets and padding.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendLayout2 : LegendCollectionView
    {
        #region private fields
        /// <summary>
        /// left and top are fractions of the container; groupHAlign and groupVAlign apply only when
        /// the matching fraction is unset.
        /// </summary>
        private readonly IPositionedItem length;
        private IRectangle _containerRectValue;
        /// <summary>
        /// Padded group bounds; null until AlignGroupRectangle runs.
        /// </summary>
        private IRectangle _outterRectValue;
        #endregion private fields

        public LegendLayout2(ILegendLayerView gr, List<ILegendView> views, IPositionedItem length)
            : base(gr, views)
        {
            this.length = length;
        }

        public IRectangle outterRect
        {
            get
            {
                return _outterRectValue;
            }

            set
            {
                _outterRectValue = value;
            }
        }

        public IRectangle _containerRect()
        {
            return _containerRectValue;
        }

        /// <summary>
        /// Orientation follows the first view; an empty group counts as horizontal.
        /// </summary>
        protected override bool _isVertical()
        {
            return _legendViews().Count > 0
                ? ArrayExtensions.Get(_legendViews(), 0)._isVertical()
                : false;
        }

        /// <summary>
        /// Example: a left offset of 0.25 on a width of 400 leaves 300, and left and right padding
        /// of 10 each bring it to 280. Height is cut the same way by the top offset and the top and
        /// bottom padding.
        /// </summary>
        protected override ISize CloneSize(ISize @base)
        {
            var length = this.length;

            var size = @base.clone();

            if (length.left != null)
            {
                size.width = @base.width * (1 - (double)length.left);
            }

            if (length.top != null)
            {
                size.height = @base.height * (1 - (double)length.top);
            }

            var groupPadding = length.groupPadding;

            if (groupPadding != null)
            {
                var left = groupPadding.left != null ? (double)groupPadding.left.value : 0;
                var top = groupPadding.top != null ? (double)groupPadding.top.value : 0;
                var right = groupPadding.right != null ? (double)groupPadding.right.value : 0;
                var bottom = groupPadding.bottom != null ? (double)groupPadding.bottom.value : 0;

                size.width -= (right + left);
                size.height -= (top + bottom);
            }

            return size;
        }

        protected override void LayoutGroups(List<ISize> lengths, List<ISize> lengthsOfLegendViews,
            List<ILegendView> viewPositions, IRectangle size, double width)
        {
            // _containerRect returns this rectangle, taken from the incoming area before
            // alignment.
            _containerRectValue = size.clone();

            // The width argument seeds the sum along the group's direction (height when vertical,
            // width when horizontal); the cross size starts at 0.
            var containerWidth = _isVertical() ? 0.0 : width;
            var containerHeight = _isVertical() ? width : 0.0;
            var viewsLength = viewPositions.Count;

            for (var i = 0; i < viewsLength; i += 1)
            {
                var view = ArrayExtensions.Get(viewPositions, i);
                // lengthsOfLegendViews is read at the same index as viewPositions, so it needs at
                // least as many entries.
                var length = ArrayExtensions.Get(lengthsOfLegendViews, i);

                var margin = view._margin();

                if (_isVertical())
                {
                    containerHeight += length.height;
                    // The cross size includes each view's margins and is merged through
                    // MathHelper.huv; sizes along the direction are added without margins.
                    containerWidth = MathHelper.huv(length.width + margin.Left + margin.right, containerWidth);
                }
                else
                {
                    containerWidth += length.width;
                    containerHeight = MathHelper.huv(length.height + margin.Top + margin.bottom, containerHeight);
                }
            }

            ISize actualSize;

            if (_isVertical())
            {
                // With several legends, a vertical group's width is capped by the group's max
                // width when set, otherwise replaced by the group width when that is set.
                if (HasMultipleLegends())
                {
                    var maxWidth = _groupMaxWidth();
                    var groupWidth = _groupWidth();

                    if (maxWidth != null)
                    {
                        containerWidth = MathHelper.min(new double?[] { maxWidth, containerWidth });
                    }
                    else if (groupWidth != null)
                    {
                        containerWidth = (double)groupWidth;
                    }
                }

                actualSize = GeometryFactory.buildSize(containerWidth, containerHeight);
            }
            else
            {
                // The same rule applies to a horizontal group's height.
                if (HasMultipleLegends())
                {
                    var maxHeight = _groupMaxHeight();
                    var groupHeight = _groupHeight();

                    if (maxHeight != null)
                    {
                        containerHeight = MathHelper.min(new double?[] { maxHeight, containerHeight });
                    }
                    else if (groupHeight != null)
                    {
                        containerHeight = (double)groupHeight;
                    }
                }

                actualSize = GeometryFactory.buildSize(containerWidth, containerHeight);
            }

            // The group starts at the origin; _alignSubViewsInParentRect gives it its position.
            _setRectangle(GeometryFactory.buildRectangle(0, 0, actualSize.width, actualSize.height));

            _alignSubViewsInParentRect(size);
        }

        protected void AlignGroupRectangle(IRectangle container)
        {
            var gliffy = length;
            var group = _getRectangle().clone();
            var x = 0.0;
            var y = 0.0;

            if (gliffy.groupPadding != null)
            {
                var left = gliffy.groupPadding.left != null
                    ? (double)gliffy.groupPadding.left.value
                    : 0;
                var top = gliffy.groupPadding.top != null ? (double)gliffy.groupPadding.top.value : 0;
                var right = gliffy.groupPadding.right != null
                    ? (double)gliffy.groupPadding.right.value
                    : 0;
                var bottom = gliffy.groupPadding.bottom != null
                    ? (double)gliffy.groupPadding.bottom.value
                    : 0;

                group.width += left + right;
                group.height += top + bottom;

                x = left;
                y = top;
            }

            // An explicit left fraction wins over groupHAlign. Example: container left 0, width
            // 400, group width 100 plus padding 10 on each side gives 120, and Center puts it at
            // 200 - 60 = 140.
            if (gliffy.left != null)
            {
                group.left = container.left + container.width * (double)gliffy.left;
            }
            else if (gliffy.groupHAlign != null)
            {
                switch (gliffy.groupHAlign.GetValueOrDefault())
                {
                    case GrapeCity.DataVisualization.Options.HAlign.Left:
                        group.left = container.left;
                        break;
                    case GrapeCity.DataVisualization.Options.HAlign.Center:
                        group.left = container.left + container.width / 2 - group.width / 2;
                        break;
                    case GrapeCity.DataVisualization.Options.HAlign.Right:
                        group.left = container.right - group.width;
                        break;
                }
            }

            if (gliffy.top != null)
            {
                group.top = container.top + container.height * (double)gliffy.top;
            }
            else if (gliffy.groupVAlign != null)
            {
                switch (gliffy.groupVAlign.GetValueOrDefault())
                {
                    case GrapeCity.DataVisualization.Options.VAlign.Top:
                        group.top = container.top;
                        break;
                    case GrapeCity.DataVisualization.Options.VAlign.Middle:
                        group.top = container.top + container.height / 2 - group.height / 2;
                        break;
                    case GrapeCity.DataVisualization.Options.VAlign.Bottom:
                        group.top = container.bottom - group.height;
                        break;
                }
            }

            // The view rectangle sits inside the padded group, shifted by the left and top padding
            // (left 150 in the example).
            _getRectangle().left = group.left + x;
            _getRectangle().top = group.top + y;
            outterRect = group;
        }

        private void _alignSubViewsInParentRect(IRectangle container)
        {
            // Must run first because it assigns outterRect, which the stretch steps below modify.
            AlignGroupRectangle(container);

            var gliffy = length;

            var itemLength = CloneSize(container.size);

            // When the item space is no taller than the group, both rectangles are stretched from
            // the offset top (or the container top) to the container bottom, and the inner one is
            // then inset by the vertical padding.
            if (itemLength.height <= _getRectangle().height)
            {
                var top = container.top;
                var bottom = container.bottom;

                if (gliffy.top != null)
                {
                    top = container.top + container.height * (double)gliffy.top;
                }

                outterRect.top = top;
                outterRect.height = bottom - top;
                _getRectangle().top = top;
                _getRectangle().height = bottom - _getRectangle().top;

                if (gliffy.groupPadding != null)
                {
                    var top2 = gliffy.groupPadding.top != null ? (double)gliffy.groupPadding.top.value : 0;
                    var bottom2 = gliffy.groupPadding.bottom != null ? (double)gliffy.groupPadding.bottom.value : 0;
                    _getRectangle().top += top2;
                    _getRectangle().height = _getRectangle().height - bottom2 - top2;
                }
            }

            // Same stretch horizontally, from the offset left or the container left to the
            // container right.
            if (itemLength.width <= _getRectangle().width)
            {
                var left = container.left;
                var right = container.right;

                if (gliffy.left != null)
                {
                    left = container.left + container.width * (double)gliffy.left;
                }

                outterRect.left = left;
                outterRect.width = right - left;
                _getRectangle().left = left;
                _getRectangle().width = right - _getRectangle().left;

                if (gliffy.groupPadding != null)
                {
                    var left2 = gliffy.groupPadding.left != null ? (double)gliffy.groupPadding.left.value : 0;
                    var right2 = gliffy.groupPadding.right != null ? (double)gliffy.groupPadding.right.value : 0;
                    _getRectangle().left += left2;
                    _getRectangle().width = _getRectangle().width - right2 - left2;
                }
            }
        }

    }
}
