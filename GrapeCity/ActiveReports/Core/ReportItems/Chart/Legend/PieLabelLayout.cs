/*
 * Lays out the data labels of a pie or donut plot. Labels for visible points are created and
 * placed one at a time, largest sweep angle first. Labels in one chosen position are then ordered
 * by start angle, grouped into runs of overlapping neighbours and pushed sideways over repeated
 * passes, staying inside the plot rectangle. Each pass first saves every label's rotated rectangle
 * so that a failed spread can be undone. Leader-line endpoints are then taken from each moved
 * rectangle, and finally every label's angle, location and layout box are written back to its data
 * label view.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PieLabelLayout<T0> : LabelLayoutBase<T0> where T0 : BarPlotView
    {
        /// <summary>
        /// Plot rectangle cached at construction. It is the bounds that moves must stay inside, and
        /// its center is the reference point for move directions.
        /// </summary>
        readonly IRectangle rectangle;
        public PieLabelLayout(T0 plotView) : base(plotView)
        {
            this.rectangle = plotView._rectangle();
        }

        public override void _layoutDataLabelViewList(IChartRenderer renderer, List<ILabelView> labelViews, IRenderContext context)
        {
            // Sorts by descending sweep angle (second minus first), so larger slices are placed
            // before smaller ones.
            labelViews = ArrayExtensions.SortWith(labelViews, (first, second) => ((second as IDataPointLabelView)._getPointView() as DonutPointView)._getSweepAngle() - ((first as IDataPointLabelView)._getPointView() as DonutPointView)._getSweepAngle());
            var labels = new List<PieChartLabel>();
            foreach (var labelView in labelViews)
            {
                var label = CreateLabel(labelView);
                if (label == null)
                    continue;
                ArrayExtensions.Append(labels, label);
                // Each label receives the list built so far, so its placement is computed while
                // only the earlier, larger-slice labels exist.
                label._setSmartLabelPosition(renderer, labels);
            }

            // Keeps only labels whose position equals a value read from EmbeddedArrays. Only these
            // take part in overlap resolution and get leader lines.
            var filtered = ArrayExtensions.filter(labels, item => (int)item._getLabelPosition() == EmbeddedArrays.GetInt(14));
            // Ascending start angle orders the labels around the circle, which the
            // getNext/getPrevious walks below depend on.
            var outsideLabels = ArrayExtensions.SortWith(filtered, (first, second) => (first._dataLabelView()._getPointView() as DonutPointView)._getStartAngle() - (second._dataLabelView()._getPointView() as DonutPointView)._getStartAngle());
            // If the plot rectangle's diagonal is 1 or less, the method returns here, before
            // overlap passes, leader lines and ApplyLayout.
            if (MathHelper.abs(MathHelper.sqrt(MathHelper.pow(this.rectangle.width, 2) + MathHelper.pow(this.rectangle.height, 2))) <= 1) return;
            var groups = this.GroupLabels(outsideLabels);
            var retries = EmbeddedArrays.GetDouble(30);
            // ResolveOverlaps runs before the counter test, so one more pass runs on the iteration
            // where the counter has run out. It returns false only for fewer than two labels,
            // which ends the loop at once.
            while (this.ResolveOverlaps(this.rectangle, groups, outsideLabels) && retries > 0)
                retries -= 1.0;
            foreach (var outsideLabel in outsideLabels)
            {
                var x = outsideLabel._getRotatedRectangle().center.x;
                var y = outsideLabel._getRotatedRectangle().center.y;
                // Only the first matching case applies. For example, bound left 100 and start x 80
                // gives end x 100 with y left at the center, even if the start point is also above
                // the box.
                if (outsideLabel._startPoint.x <= outsideLabel._getRotatedRectangle().getBoundRectangle().left)
                    x = outsideLabel._getRotatedRectangle().getBoundRectangle().left;
                else if (outsideLabel._startPoint.x >= outsideLabel._getRotatedRectangle().getBoundRectangle().right)
                    x = outsideLabel._getRotatedRectangle().getBoundRectangle().right;
                else if (outsideLabel._startPoint.y <= outsideLabel._getRotatedRectangle().getBoundRectangle().top)
                    y = outsideLabel._getRotatedRectangle().getBoundRectangle().top;
                else if (outsideLabel._startPoint.y >= outsideLabel._getRotatedRectangle().getBoundRectangle().bottom)
                    y = outsideLabel._getRotatedRectangle().getBoundRectangle().bottom;
                var endPoint = GeometryFactory.buildPoint(x, y);
                // When the start point lies within the box on both axes, the endpoint stays at the
                // center and no leader line is set.
                if (!outsideLabel._getRotatedRectangle().center.equalsWith(endPoint))
                    outsideLabel.linePoints = new List<IPoint2> {outsideLabel._startPoint, endPoint};
            }

            // Applies to all created labels, not only the outside ones that were moved.
            this.ApplyLayout(renderer, labels, context);
        }

        IPoint2 GetCenter()
        {
            return rectangle.center;
        }

        /// <summary>
        /// Closes a group at each label that does not intersect its next label. The open run at the
        /// end, whose last label intersects the wrapped-around first label, is merged in front of
        /// group 0. For example, with A∩B and D∩A only, the groups are [D,A,B] and [C]. With one
        /// label the result is a single group; with none it is empty.
        /// </summary>
        List<PieSlice> GroupLabels(List<PieChartLabel> labels)
        {
            var count = labels.Count;
            var groups = new List<PieSlice>();
            if (count > 1)
            {
                var current = new List<PieChartLabel>();
                for (var index = 0; index < count; index++)
                {
                    var label = ArrayExtensions.Get(labels, index);
                    ArrayExtensions.Append(current, label);
                    if (GeometryHelper2._whetherIntersect(label._getRotatedRectangle(), label.getNext(labels)._getRotatedRectangle()))
                        continue;
                    ArrayExtensions.Append(groups, new PieSlice(current));
                    current = new List<PieChartLabel>();
                }

                if (current.Count > 0)
                {
                    if (groups.Count > 0)
                    {
                        current = ArrayExtensions.concat(current, ArrayExtensions.Get(groups, 0).items());
                        ArrayExtensions.Set(groups, 0, new PieSlice(current));
                    }
                    else
                    {
                        // No label ended a group, so every label intersects its neighbour and all
                        // form one group.
                        return new List<PieSlice> {new PieSlice(labels)};
                    }
                }
            }
            else if (count > 0)
            {
                ArrayExtensions.Append(groups, new PieSlice(labels));
            }

            return groups;
        }

        bool ResolveOverlaps(IRectangle bounds, List<PieSlice> groups, List<PieChartLabel> labels)
        {
            // Fewer than two labels means there is nothing to separate. Every other call returns
            // true.
            if (labels.Count < 2) return false;
            var lastLabel = ArrayExtensions.Get(labels, labels.Count - 1);
            var current = lastLabel;
            // Saves a clone of every rectangle before this pass, so RestoreRectangles rolls back
            // all moves made earlier in this pass, not just the failing spread. The loop ends only
            // when getNext leads back to the last label.
            do
            {
                current._setPreviousRotatedRectangle(current._getRotatedRectangle().clone() as RotatedRectangle);
                current = current.getNext(labels);
            } while (current != lastLabel);

            foreach (var slice in groups)
            {
                var first = ArrayExtensions.Get(slice.items(), 0);
                var last = ArrayExtensions.Get(slice.items(), slice.items().Count - 1);
                var middle = first;
                var count = 1.0;
                current = first;
                // Counts the labels from first to last by following getNext.
                for (; current != last; current = current.getNext(labels))
                    count += 1.0;
                // Picks the middle label. A count of 5 gives 2+1=3 steps and two advances, so the
                // third label. A count of 4 gives two steps and the second label. Counts 1 and 2
                // keep the first label.
                var steps = MathHelper.floor(count / 2);
                var isOdd = count % 2 != 0;
                if (isOdd) steps += 1.0;
                if (steps > 1)
                {
                    current = first;
                    while ((steps -= 1.0) > 0)
                        current = current.getNext(labels);
                    middle = current;
                }

                // First tries a strict spread that rolls back on any out-of-bounds move. If that
                // fails, it spreads again and skips the moves that fail.
                if (!this.SpreadLabels(first, last, middle, isOdd, false, bounds, labels))
                    this.SpreadLabels(first, last, middle, isOdd, true, bounds, labels);
            }

            // After spreading inside each group, pushes apart groups that still overlap the next
            // or previous group, using the same strict-then-lenient retry.
            foreach (var slice in groups)
            {
                var next = slice.getNext(groups);
                if (slice._isOverlapWith(next, true))
                {
                    var sliceLast = ArrayExtensions.Get(slice.items(), slice.items().Count - 1);
                    var nextLast = ArrayExtensions.Get(next.items(), next.items().Count - 1);
                    var anchor = sliceLast;
                    if (!this.SpreadLabels(sliceLast, nextLast, anchor, true, false, bounds, labels))
                        this.SpreadLabels(sliceLast, nextLast, anchor, true, true, bounds, labels);
                }

                var previous = slice.getPrevious(groups);
                if (slice._isOverlapWith(previous, false))
                {
                    var previousFirst = ArrayExtensions.Get(previous.items(), 0);
                    var sliceFirst = ArrayExtensions.Get(slice.items(), 0);
                    var anchor = sliceFirst;
                    if (!this.SpreadLabels(previousFirst, sliceFirst, anchor, true, false, bounds, labels))
                        this.SpreadLabels(previousFirst, sliceFirst, anchor, true, true, bounds, labels);
                }
            }

            return true;
        }

        /// <summary>
        /// The forward loop runs from the label after middle through end and moves each label away
        /// from the labels between middle and itself, using single steps. The backward loop runs
        /// from backStart back through start, using the multiplied distance. With fromPrevious the
        /// backward walk begins one label before middle.
        /// </summary>
        bool SpreadLabels(PieChartLabel start, PieChartLabel end, PieChartLabel middle, bool fromPrevious, bool ignoreFailures, IRectangle bounds, List<PieChartLabel> labels)
        {
            var backStart = fromPrevious ? middle.getPrevious(labels) : middle;
            var next = middle.getNext(labels);
            PieChartLabel current;
            for (current = next; current.getPrevious(labels) != end; current = current.getNext(labels))
            {
                for (var other = next.getPrevious(labels); other != current; other = other.getNext(labels))
                {
                    // Only the first forward label gets a half step, and only when fromPrevious is
                    // false.
                    if (!this.MoveLabel(current, other, bounds, !fromPrevious && current == next, true))
                    {
                        // In lenient mode a failed move just leaves that label where it is.
                        if (!ignoreFailures)
                        {
                            this.RestoreRectangles(labels);
                            return false;
                        }
                    }
                }
            }

            for (current = backStart; current.getNext(labels) != start; current = current.getPrevious(labels))
            {
                for (var other = next.getNext(labels); other != current; other = other.getPrevious(labels))
                {
                    if (!this.MoveLabel(current, other, bounds, false, false))
                    {
                        if (!ignoreFailures)
                        {
                            this.RestoreRectangles(labels);
                            return false;
                        }
                    }
                }
            }

            return true;
        }

        /// <summary>
        /// Moves only label, never other. Returns true without moving when they do not intersect,
        /// and returns false without moving when the shifted box would leave bounds.
        /// </summary>
        bool MoveLabel(PieChartLabel label, PieChartLabel other, IRectangle bounds, bool halfStep, bool singleStep)
        {
            double stepX = bounds.width / EmbeddedArrays.GetDouble(30);
            double stepY = bounds.height / EmbeddedArrays.GetDouble(30);
            // The step divisor uses the same EmbeddedArrays entry as the retry counter.
            if (!this.Intersects(label, other))
            {
                return true;
            }

            var labelRectangle = label._getRotatedRectangle();
            var otherRectangle = other._getRotatedRectangle();
            IRectangle overlap = RectangleHelper._intersectionOfRectangle(new IRectangle[] {labelRectangle.getBoundRectangle(), otherRectangle.getBoundRectangle()});
            var startPoint = label._startPoint;
            var center = this.GetCenter();
            double dx = startPoint.x - center.x;
            double dy = startPoint.y - center.y;
            double length = MathHelper.sqrt(MathHelper.pow(dx, 2) + MathHelper.pow(dy, 2));
            // Unit vector from the rectangle center to the label's start point. Rotating it by 90
            // degrees gives a direction tangent to the circle.
            dx /= length;
            dy /= length;
            double directionX = -dy;
            double directionY = dx;
            // The distance is measured on the axis the direction mostly follows. A start point
            // directly right of the center gives direction (0,1), so the distance is the overlap
            // height plus stepY.
            bool horizontal = MathHelper.abs(directionX) > MathHelper.abs(directionY);
            double distance = horizontal ? overlap.width : overlap.height;
            distance += horizontal ? stepX : stepY;
            if (halfStep) distance /= 2;
            // Multi-step moves scale the distance by another EmbeddedArrays factor.
            if (!singleStep) distance *= EmbeddedArrays.GetDouble(25);
            var rotatedRectangle = label._getRotatedRectangle();
            // The move is tried on a clone first, so a rejected move leaves the real rectangle
            // untouched.
            var moved = rotatedRectangle.clone() as RotatedRectangle;
            moved._translate(distance * directionX, distance * directionY);
            IRectangle movedBounds = moved.getBoundRectangle();
            if (movedBounds.right > bounds.right || movedBounds.bottom > bounds.bottom ||
                movedBounds.top < bounds.top || movedBounds.left < bounds.left)
                return false;
            rotatedRectangle._translate(distance * directionX, distance * directionY);
            return true;
        }

        /// <summary>
        /// Reverts every label to the snapshot taken at the start of the current ResolveOverlaps
        /// pass.
        /// </summary>
        void RestoreRectangles(List<PieChartLabel> labels)
        {
            foreach (var label in labels)
            {
                label._setRotatedRectangle(label._getPreviousRotatedRectangle());
            }
        }

        bool Intersects(PieChartLabel first, PieChartLabel second)
        {
            var bothPresent = first != null && second != null;
            // A missing label counts as no intersection.
            return bothPresent ? GeometryHelper2._whetherIntersect(first._getRotatedRectangle(), second._getRotatedRectangle()) : false;
        }

        PieChartLabel CreateLabel(ILabelView labelView)
        {
            // Returns null for hidden points; the caller skips them.
            var isVisible = (labelView as IDataPointLabelView)._getPointView()._isVisible();
            if (!(isVisible))
                return null;
            return new PieChartLabel(labelView as ChartDataPoint);
        }

        void ApplyLayout(IChartRenderer renderer, List<PieChartLabel> labels, IRenderContext context)
        {
            foreach (var label in labels)
            {
                var rotatedRectangle = label._getRotatedRectangle();
                // Turns the center and size into a top-left box. For example, center (50,40) and
                // size 20×10 give (40,35,20,10). The rotation is passed separately as the text
                // angle.
                var layoutRectangle = GeometryFactory.buildRectangle(rotatedRectangle.center.x - rotatedRectangle.size.width / 2, rotatedRectangle.center.y - rotatedRectangle.size.height / 2,
                    rotatedRectangle.size.width, rotatedRectangle.size.height);
                label._dataLabelView().linePoints = label.linePoints;
                label._dataLabelView()._setTextAngle(rotatedRectangle.angle);
                label._dataLabelView()._setTextLocation(rotatedRectangle.center);
                label._dataLabelView()._layout(renderer, layoutRectangle, context);
            }
        }
    }
}
