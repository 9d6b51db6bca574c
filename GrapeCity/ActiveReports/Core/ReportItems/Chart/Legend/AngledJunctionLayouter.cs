/*
 * Picks the point where a data label's connector meets its shape, for angled labels, and maps it
 * into output coordinates. The label's x and y offsets choose the point. No offset gives the
 * shape's bounding-box center. Otherwise one or both coordinates move to box edges, depending on
 * the offsets' signs, the label's swapped flag and whether the shape sits on the right.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Same edge selection as the straight placement, but with top and bottom swapped in several
    /// branches to suit angled labels.
    /// </summary>
    internal class AngledJunctionLayouter : JunctionLayouter
    {
        /// <summary>
        /// Supplies both the bounding box and the position that sets the rtl flag in _getJunction.
        /// </summary>
        private readonly IJunctionShape shape;
        public AngledJunctionLayouter(IDataLabelPlacement placement, IJunctionShape shape)
        {
            this.shape = shape;
        }

        /// <summary>
        /// Takes the offsets from info, chooses a point on the shape's bounding box, then
        /// transforms it with the given matrix.
        /// </summary>
        public IPoint2 _getJunction(ITransformMatrix transform, PointAttachmentInfo info)
        {
            double xPosition;
            double yPosition;
            // Any info that is not a DataLabelPosition counts as zero offset, so it falls through
            // to the center.
            if (!(info is DataLabelPosition))
            {
                xPosition = 0;
                yPosition = 0;
            }
            else
            {
                xPosition = ((DataLabelPosition)info).xposition;
                yPosition = ((DataLabelPosition)info).yposition;
            }
            IRectangle box = shape.GetBoundingBox();

            IPoint2 transformedArrowCenter;
            if (xPosition == 0 && yPosition == 0)
            {
                transformedArrowCenter = box.center;
            }
            else
            {
                bool swapped = info is DataLabelPosition ? ((DataLabelPosition)info).swapped : false;
                // rtl is true only when the shape's position is Right, and it reverses which edge
                // each branch picks.
                bool rtl = shape._position() == GCESPosition.Right;

                // Starting from the center means any coordinate a branch does not assign stays
                // centered.
                transformedArrowCenter = box.center;
                // With one offset zero, the point moves along one axis only; swapped moves the
                // axis opposite the nonzero offset.
                if (xPosition == 0)
                {
                    if (swapped)
                    {
                        transformedArrowCenter.x = LabelAxisHelper.xor(yPosition > 0, !rtl) ? box.right : box.left;
                    }
                    else
                    {
                        // Compared with the straight layouter, bottom and top are exchanged here
                        // and in the swapped horizontal case.
                        transformedArrowCenter.y = LabelAxisHelper.xor(yPosition > 0, !rtl) ? box.bottom : box.top;
                    }
                }
                else if (yPosition == 0)
                {
                    if (swapped)
                    {
                        transformedArrowCenter.y = LabelAxisHelper.xor(xPosition > 0, !rtl) ? box.bottom : box.top;
                    }
                    else
                    {
                        transformedArrowCenter.x = LabelAxisHelper.xor(xPosition > 0, !rtl) ? box.right : box.left;
                    }
                }
                else if (swapped)
                {
                    if (rtl)
                    {
                        // Example: xPosition 2 and yPosition -1 give x = box.left and y =
                        // box.bottom.
                        transformedArrowCenter.x = yPosition > 0 ? box.right : box.left;
                        transformedArrowCenter.y = xPosition > 0 ? box.bottom : box.top;
                    }
                    else
                    {
                        // Non-rtl swapped diagonals move x and y, with left/right and top/bottom reversed
                        // relative to the rtl branch.
                        transformedArrowCenter.x = yPosition > 0 ? box.left : box.right;
                        transformedArrowCenter.y = xPosition > 0 ? box.top : box.bottom;
                    }
                }
                else
                {
                    if (rtl)
                    {
                        // Example: xPosition 2 and yPosition -1 give the right edge and the top
                        // edge.
                        transformedArrowCenter.x = xPosition > 0 ? box.right : box.left;
                        transformedArrowCenter.y = yPosition > 0 ? box.bottom : box.top;
                    }
                    else
                    {
                        // Non-rtl diagonals move only y, choosing top for positive vertical
                        // offsets.
                        transformedArrowCenter.y = yPosition > 0 ? box.top : box.bottom;
                    }
                }
            }

            // The edge point is computed in the shape's own space and only mapped through
            // transform here.
            return TransformHelper._transformPoint(transform, transformedArrowCenter, null);
        }
    }
}
