/*
 * Lays out pie slice labels around a circle so that they do not collide. arountCircle sorts labels
 * into four lists by angle and gives each list a fixed position value. It measures the largest
 * label width and height, takes the diagonal of that box as a step size, and then runs one
 * arranger per list in the order third, first, second, fourth. Each arranger moves a label
 * vertically off the labels already placed in its list, or pushes it outward and tries the other
 * direction. MarkOverlaps then flags labels that still intersect.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PieLabelArranger
    {
        /// <summary>
        /// centerX, centerY and radius are not read in this body; placement relies on each label's
        /// own angle, rectangle and offset. The labels are changed in place through their setters.
        /// </summary>
        public static void arountCircle(List<IPieSliceView> labels, double centerX, double centerY, double radius)
        {
            List<IPieSliceView> thirdQuarter = default, fourthQuarter = default, secondQuarter = default, firstQuarter = default;
            ISize maxSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
            secondQuarter = new List<IPieSliceView>();
            fourthQuarter = new List<IPieSliceView>();
            thirdQuarter = new List<IPieSliceView>();
            firstQuarter = new List<IPieSliceView>();
            // A label whose angle is null, or falls outside all four ranges, joins no list and
            // gets no position, yet its size still counts toward maxSize.
            foreach (var label in labels)
            {
                var angle = label._getAngle();
                if (angle > EmbeddedArrays.GetDouble(0) && angle < EmbeddedArrays.GetDouble(27) * MathHelper.PI)
                {
                    label._setPosition(EmbeddedArrays.GetDouble(32));
                    ArrayExtensions.Append(firstQuarter, label);
                }
                else if (angle >= EmbeddedArrays.GetDouble(27) * MathHelper.PI && angle < MathHelper.PI)
                {
                    label._setPosition(EmbeddedArrays.GetDouble(26));
                    ArrayExtensions.Append(secondQuarter, label);
                }
                else if (angle >= MathHelper.PI && angle < MathHelper.PI * EmbeddedArrays.GetDouble(45))
                {
                    label._setPosition(EmbeddedArrays.GetDouble(1));
                    ArrayExtensions.Append(thirdQuarter, label);
                }
                else if (angle >= MathHelper.PI * EmbeddedArrays.GetDouble(45) && angle < HashHelper.TwoPi)
                {
                    label._setPosition(EmbeddedArrays.GetDouble(24));
                    ArrayExtensions.Append(fourthQuarter, label);
                }

                // Width and height are maximised separately, so maxSize can combine the width of
                // one label with the height of another.
                var size = label._rectangle().size;
                if (size.width > maxSize.width)
                {
                    maxSize.width = size.width;
                }

                if (size.height > maxSize.height)
                {
                    maxSize.height = size.height;
                }
            }

            // The step is the diagonal of the largest label box; for example, a width of 30 and a
            // height of 40 give a step of 50.
            double step = MathHelper.sqrt(maxSize.width * maxSize.width + maxSize.height * maxSize.height);
            ArrangeThirdQuarter(thirdQuarter, step);
            ArrangeFirstQuarter(firstQuarter, step);
            ArrangeSecondQuarter(secondQuarter, step);
            ArrangeFourthQuarter(fourthQuarter, step);
            // The overlap check runs over the four lists as the arrangers left them, joined in the
            // order third, second, fourth, first.
            MarkOverlaps(ArrayExtensions.concat(thirdQuarter, secondQuarter, fourthQuarter, firstQuarter));
        }

        private static void MarkOverlaps(List<IPieSliceView> labels)
        {
            // For each visible label, walk forward through the following labels until one is null
            // or no longer intersects it, and set the overlap flag on every label passed. A null
            // or hidden label starts no walk.
            double count = labels.Count;
            int index = EmbeddedArrays.GetInt(0);
            while (index < count)
            {
                IPieSliceView current = ArrayExtensions.Get(labels, index);
                if (current != null)
                {
                    if (current._isVisible())
                    {
                        // The walk starts at the current label itself, so its own rectangle is the
                        // first one tested.
                        for (int other = index; other < count; other += EmbeddedArrays.GetInt(1))
                        {
                            IPieSliceView next = ArrayExtensions.Get(labels, other);
                            if (next == null)
                            {
                                break;
                            }

                            if (!next._rectangle().intersectsWith(current._rectangle()))
                            {
                                break;
                            }

                            next._setOverlap(EmbeddedArrays.GetInt(0) != 0);
                        }
                    }
                }

                index += EmbeddedArrays.GetInt(1);
            }
        }

        /// <summary>
        /// Checks the label against each already placed label in list order, in a single pass. On
        /// each hit it asks _offsety to move the label by the gap between the other label's top and
        /// this label's bottom. It stops at the first move that _offsety refuses and returns that
        /// outcome. Callers treat a false result as the cue to push the label outward, and labels
        /// checked before a later move are not checked again.
        /// </summary>
        private static bool TryShiftUp(List<IPieSliceView> placed, IPieSliceView label)
        {
            foreach (var other in placed)
            {
                if (other._rectangle().intersectsWith(label._rectangle()))
                {
                    double delta = other._rectangle().top - label._rectangle().bottom;
                    if (!label._offsety(delta, EmbeddedArrays.GetInt(1) != 0))
                    {
                        return EmbeddedArrays.GetInt(0) != 0;
                    }
                }
            }

            return EmbeddedArrays.GetInt(1) != 0;
        }

        /// <summary>
        /// Mirror of TryShiftUp: on each hit the shift is the gap between the other label's bottom
        /// and this label's top.
        /// </summary>
        private static bool TryShiftDown(List<IPieSliceView> placed, IPieSliceView label)
        {
            foreach (var other in placed)
            {
                if (other._rectangle().intersectsWith(label._rectangle()))
                {
                    double delta = other._rectangle().bottom - label._rectangle().top;
                    if (!label._offsety(delta, EmbeddedArrays.GetInt(1) != 0))
                    {
                        return EmbeddedArrays.GetInt(0) != 0;
                    }
                }
            }

            return EmbeddedArrays.GetInt(1) != 0;
        }

        private static void ArrangeThirdQuarter(List<IPieSliceView> labels, double step)
        {
            // Sorting by ascending angle, with null angles compared as the fallback value, fixes
            // which labels count as already placed when each one is checked.
            ArrayExtensions.SortWith(labels, (x, y) => (x._getAngle() ?? EmbeddedArrays.GetDouble(0)) - (y._getAngle() ?? EmbeddedArrays.GetDouble(0)));
            int count = labels.Count;
            for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
            {
                IPieSliceView label = ArrayExtensions.Get(labels, index);
                // Only the labels before the current one in sorted order are checked; the first
                // label is checked against an empty list, so the loop never runs for it.
                if (!TryShiftUp(ArrayExtensions.slice(labels, EmbeddedArrays.GetInt(0), index), label))
                {
                    double? offset = label._getOffset();
                    double current = offset == null ? EmbeddedArrays.GetDouble(0) : (double)offset;
                    // When the shift fails, the label moves outward by step times the absolute
                    // sine of its angle. For example, a step of 50 and a sine of 0.5 add 25 to its
                    // offset, and the label then tries the opposite shift, whose result is
                    // ignored.
                    label._setOffset(current + step * MathHelper.abs(MathHelper.sin(label._getAngle())));
                    TryShiftDown(ArrayExtensions.slice(labels, EmbeddedArrays.GetInt(0), index), label);
                }
            }
        }

        private static void ArrangeSecondQuarter(List<IPieSliceView> labels, double step)
        {
            // The second-quarter list is sorted by descending angle and tries a downward-style
            // shift before pushing outward.
            ArrayExtensions.SortWith(labels, (x, y) => (y._getAngle() ?? EmbeddedArrays.GetDouble(0)) - (x._getAngle() ?? EmbeddedArrays.GetDouble(0)));
            int count = labels.Count;
            for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
            {
                IPieSliceView label = ArrayExtensions.Get(labels, index);
                if (!TryShiftDown(ArrayExtensions.slice(labels, EmbeddedArrays.GetInt(0), index), label))
                {
                    double? offset = label._getOffset();
                    double current = offset == null ? EmbeddedArrays.GetDouble(0) : (double)offset;
                    label._setOffset(current + step * MathHelper.abs(MathHelper.sin(label._getAngle())));
                    TryShiftUp(ArrayExtensions.slice(labels, EmbeddedArrays.GetInt(0), index), label);
                }
            }
        }

        private static void ArrangeFirstQuarter(List<IPieSliceView> labels, double step)
        {
            // The first-quarter list is sorted by ascending angle and, like the second quarter,
            // tries TryShiftDown first, then TryShiftUp after the outward push.
            ArrayExtensions.SortWith(labels, (x, y) => (x._getAngle() ?? EmbeddedArrays.GetDouble(0)) - (y._getAngle() ?? EmbeddedArrays.GetDouble(0)));
            int count = labels.Count;
            for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
            {
                IPieSliceView label = ArrayExtensions.Get(labels, index);
                if (!TryShiftDown(ArrayExtensions.slice(labels, EmbeddedArrays.GetInt(0), index), label))
                {
                    double? offset = label._getOffset();
                    double current = offset == null ? EmbeddedArrays.GetDouble(0) : (double)offset;
                    label._setOffset(current + step * MathHelper.abs(MathHelper.sin(label._getAngle())));
                    TryShiftUp(ArrayExtensions.slice(labels, EmbeddedArrays.GetInt(0), index), label);
                }
            }
        }

        private static void ArrangeFourthQuarter(List<IPieSliceView> labels, double step)
        {
            // The fourth-quarter list is sorted by descending angle and follows the third
            // quarter's order: TryShiftUp first, then TryShiftDown after the outward push.
            ArrayExtensions.SortWith(labels, (x, y) => (y._getAngle() ?? EmbeddedArrays.GetDouble(0)) - (x._getAngle() ?? EmbeddedArrays.GetDouble(0)));
            int count = labels.Count;
            for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
            {
                IPieSliceView label = ArrayExtensions.Get(labels, index);
                if (!TryShiftUp(ArrayExtensions.slice(labels, EmbeddedArrays.GetInt(0), index), label))
                {
                    double? offset = label._getOffset();
                    double current = offset == null ? EmbeddedArrays.GetDouble(0) : (double)offset;
                    label._setOffset(current + step * MathHelper.abs(MathHelper.sin(label._getAngle())));
                    TryShiftDown(ArrayExtensions.slice(labels, EmbeddedArrays.GetInt(0), index), label);
                }
            }
        }
    }
}
