/*
 * Finds the point on a label shape's bounding box where a connector should attach in a Cartesian
 * chart, then maps that point through the supplied transform. The x and y offsets come from a
 * DataLabelPosition; any other info, or two zero offsets, gives the box center. A nonzero offset
 * moves the point to an edge or corner on the side its sign selects. The swapped flag moves the
 * chosen edge to the other axis, and a shape positioned Right flips the sides.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianJunctionLayouter : JunctionLayouter
    {
        /// <summary>
        /// Provides both the bounding box and the Left/Right position that decide the attachment
        /// point; the placement passed to the constructor is not stored.
        /// </summary>
        private readonly IJunctionShape shape;
        public CartesianJunctionLayouter(IDataLabelPlacement placement, IJunctionShape shape)
        {
            this.shape = shape;
        }

        public IPoint2 _getJunction(ITransformMatrix transform, PointAttachmentInfo info)
        {
            double xPosition;
            double yPosition;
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
            // The attachment point starts at the box center, and each branch below overwrites only
            // the coordinate or coordinates it decides.
            if (xPosition == 0 && yPosition == 0)
            {
                transformedArrowCenter = box.center;
            }
            else
            {
                bool swapped = info is DataLabelPosition ? ((DataLabelPosition)info).swapped : false;
                bool rtl = shape._position() == GCESPosition.Right;
                transformedArrowCenter = box.center;
                // With only yPosition set, the sign of yPosition and whether the shape is
                // Right-positioned pick the edge; swapped puts it on a vertical edge instead of a
                // horizontal one.
                if (xPosition == 0)
                {
                    if (swapped)
                    {
                        transformedArrowCenter.x = LabelAxisHelper.xor(yPosition > 0, !rtl) ? box.right : box.left;
                    }
                    else
                    {
                        transformedArrowCenter.y = LabelAxisHelper.xor(yPosition > 0, !rtl) ? box.top : box.bottom;
                    }
                }
                else if (yPosition == 0)
                {
                    if (swapped)
                    {
                        transformedArrowCenter.y = LabelAxisHelper.xor(xPosition > 0, !rtl) ? box.top : box.bottom;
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
                        transformedArrowCenter.x = yPosition > 0 ? box.right : box.left;
                        transformedArrowCenter.y = xPosition > 0 ? box.top : box.bottom;
                    }
                    else
                    {
                        transformedArrowCenter.y = xPosition > 0 ? box.bottom : box.top;
                    }
                }
                else
                {
                    if (rtl)
                    {
                        transformedArrowCenter.x = xPosition > 0 ? box.right : box.left;
                        transformedArrowCenter.y = yPosition > 0 ? box.top : box.bottom;
                    }
                    else
                    {
                        transformedArrowCenter.y = yPosition > 0 ? box.bottom : box.top;
                    }
                }
            }

            // The point is built in the box's own coordinates and is mapped through transform only
            // here, at the end.
            return TransformHelper._transformPoint(transform, transformedArrowCenter, null);
        }
    }
}
