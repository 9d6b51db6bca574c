/*
 * Places data labels on radial stacked bar clusters. _filter only asks whether the group view
 * passed at construction is a RadialStackClusterView. pointAttachmentInfo passes that cluster and
 * the placement's x, y and angle settings to BuildAttachmentInfo. BuildAttachmentInfo picks an
 * angle and a radius on the cluster and moves them to its edges according to the axis placement
 * values and any axis swap. It then gets the point, builds the label direction vectors and gives
 * the shared junction shape a radial or an angled layouter. A hidden cluster, or one with no point
 * at the chosen spot, yields null.
 */
using dgoptions = GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class RadialStackLabelAttachmentAgent : PointAttachmentAgent
    {
        private readonly IPointGroupView _pointGroupView;
        private readonly IDataLabelPlacement _placement;
        private readonly IJunctionShape _junctionShape;

        public RadialStackLabelAttachmentAgent(IPointGroupView pointGroupView , IDataLabelPlacement placement , IJunctionShape junctionShape)
        {
            _pointGroupView = pointGroupView;
            _placement = placement;
            _junctionShape = junctionShape;
        }

        /// <summary>
        /// The item is ignored, so the answer is the same for every item this agent sees.
        /// </summary>
        public override bool _filter(IInterfaceQueryable item)
        {
            return _pointGroupView is RadialStackClusterView;
        }

        public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item)
        {
            return BuildAttachmentInfo(_pointGroupView as eya , _placement.xPlacement , _placement.yPlacement , _placement.angle);
        }

        /// <summary>
        /// Only a CartesianPlotView3 reports its own swap flag. Any other plot view gets the result
        /// of comparing an EmbeddedArrays constant with zero.
        /// </summary>
        private bool IsAxesSwapped(IPlotView plotView)
        {
            if(plotView is CartesianPlotView3)
            {
                return (plotView as CartesianPlotView3)._getSwapAxes();
            }

            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// layout data label as like in stack bar cluster
        /// </summary>
        protected PointAttachmentInfo BuildAttachmentInfo(eya cluster , dgoptions.DataLabelAxisPlacement xPlacement , dgoptions.DataLabelAxisPlacement yPlacement , dgoptions.DataLabelAngleType angleType)
        {
            CartesianPlotView3 plotView = cluster._plotView();
            if(cluster._visible() == false)
            {
                return null;
            }

            // Starting position: the start angle plus the sweep divided by a constant, and the sum
            // of the outer and inner radius divided by the same constant. The placement checks
            // below may replace these.
            double angle = cluster._startAngle() + cluster._sweep() / EmbeddedArrays.GetDouble(24);
            double radius = (cluster._radius() + cluster._innerRadius()) / EmbeddedArrays.GetDouble(24);
            bool swapped = IsAxesSwapped(plotView);
            // A zero x value leaves both values alone. Without a swap, x picks the radius: a
            // positive value gives the outer radius and a negative one the inner radius. With a
            // swap, x picks the angle instead: a positive value gives start plus sweep and a
            // negative one the start angle.
            double xPosition = AxisPositionHelper.xAxisPositionValue(cluster , xPlacement);
            if(xPosition != EmbeddedArrays.GetDouble(0))
            {
                if(xPosition > EmbeddedArrays.GetDouble(0))
                {
                    if(swapped)
                    {
                        angle = cluster._startAngle() + cluster._sweep();
                    }
                    else
                    {
                        radius = cluster._radius();
                    }
                }

                else
                {
                    if(swapped)
                    {
                        angle = cluster._startAngle();
                    }
                    else
                    {
                        radius = cluster._innerRadius();
                    }
                }
            }

            // The y value uses the opposite mapping, so x and y never set the same quantity. For
            // example, with no swap, x>0 and y<0 give the outer radius at the start angle.
            double yPosition = AxisPositionHelper.yAxisPositionValue(cluster , yPlacement);
            if(yPosition != EmbeddedArrays.GetDouble(0))
            {
                if(yPosition > EmbeddedArrays.GetDouble(0))
                {
                    if(swapped)
                    {
                        radius = cluster._radius();
                    }
                    else
                    {
                        angle = cluster._startAngle() + cluster._sweep();
                    }
                }

                else
                {
                    if(swapped)
                    {
                        radius = cluster._innerRadius();
                    }
                    else
                    {
                        angle = cluster._startAngle();
                    }
                }
            }

            DataLabelPosition position = null;
            IPoint2 point = cluster._getPointCoordOnStackRadialBarCluster(angle , radius);
            // Leaving here means the junction shape has not been changed yet.
            if(point == null)
            {
                return null;
            }

            // The y direction is the x direction turned by PI over the constant. A swap exchanges
            // the two, and then each is reversed if its axis points the negative way.
            Vector2D xDirection = VectorFactory._buildVector(MathHelper.cos(angle) , MathHelper.sin(angle));
            Vector2D yDirection = VectorFactory._buildVector(MathHelper.cos(angle + MathHelper.PI / EmbeddedArrays.GetDouble(24)) , MathHelper.sin(angle + MathHelper.PI / EmbeddedArrays.GetDouble(24)));
            if(swapped)
            {
                Vector2D temp = yDirection;
                yDirection = xDirection;
                xDirection = temp;
            }

            if(AxisPositionHelper.xAxisFarDirection(cluster) < EmbeddedArrays.GetDouble(0))
            {
                xDirection = xDirection._reverse();
            }

            if(AxisPositionHelper.yAxisFarDirection(cluster) < EmbeddedArrays.GetDouble(0))
            {
                yDirection = yDirection._reverse();
            }

            // Optimal labels keep horizontal and vertical text axes, use the radial layouter and
            // record the angle on the position.
            if(angleType == dgoptions.DataLabelAngleType.Optimal)
            {
                _junctionShape._setJunctionLayouter( new RadialJunctionLayouter(_placement , _junctionShape) );
                position = new DataLabelPosition(point , VectorFactory._buildHorizontalVector() , VectorFactory._buildVerticalVector() , xDirection , yDirection);
                position.radialAngle = angle;
            }

            else
            {
                Vector2D radialVector = VectorFactory._buildVector(MathHelper.cos(angle) , MathHelper.sin(angle));
                Vector2D tangentVector = VectorFactory._buildVector(MathHelper.cos(angle - MathHelper.PI / EmbeddedArrays.GetDouble(24)) , MathHelper.sin(angle - MathHelper.PI / EmbeddedArrays.GetDouble(24)));
                double baseAngle = radialVector._angle(VectorFactory._buildHorizontalVector());
                double labelAngle = EmbeddedArrays.GetDouble(0);
                // The offset is added when exactly one of a Horizontal angle type and swapped axes
                // holds.
                if(LabelAxisHelper.xor(angleType == dgoptions.DataLabelAngleType.Horizontal , swapped))
                {
                    labelAngle = labelAngle + ( -MathHelper.PI / EmbeddedArrays.GetDouble(24) );
                }

                // If the label's direction would have a negative cosine, it is turned by PI so
                // that its cosine becomes positive.
                if(MathHelper.cos(baseAngle + labelAngle) < EmbeddedArrays.GetDouble(0))
                {
                    labelAngle = labelAngle + MathHelper.PI;
                }

                _junctionShape._setAngle(labelAngle);
                _junctionShape._setJunctionLayouter( new AngledJunctionLayouter(_placement , _junctionShape) );
                position = new DataLabelPosition(point , radialVector , tangentVector , xDirection , yDirection);
            }

            // Both branches store the swap flag and the raw x and y placement values for later
            // layout.
            position.swapped = swapped;

            position.xposition = xPosition;
            position.yposition = yPosition;

            return position;
        }
    }
}
