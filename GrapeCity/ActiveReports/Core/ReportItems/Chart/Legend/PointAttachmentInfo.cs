/*
 * Mutable result of a point attachment: the point to attach at, the x and y directions of the
 * annotation's own axes, and separate x and y offset directions. The agents in this namespace
 * create it with the default horizontal and vertical vectors and a null or fixed point, then
 * overwrite fields. A null point is left in place whenever no location could be computed.
 */
using GrapeCity . ActiveReports . Core . ReportItems . Chart ;

namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{
    class PointAttachmentInfo
    {
        IPoint2 location ;
        Vector2D xDirection , yDirection , xOffsetDirection , yOffsetDirection ;
        public IPoint2 point
        {
            get
            {
                return location ;
            }
            set
            {
                location = value ;
            }
        }
        public Vector2D xDir
        {
            get
            {
                return xDirection ;
            }
            set
            {
                xDirection = value ;
            }
        }
        public Vector2D yDir
        {
            get
            {
                return yDirection ;
            }
            set
            {
                yDirection = value ;
            }
        }
        public Vector2D xOffsetDir
        {
            get
            {
                return xOffsetDirection ;
            }
            set
            {
                xOffsetDirection = value ;
            }
        }
        public Vector2D yOffsetDir
        {
            get
            {
                return yOffsetDirection ;
            }
            set
            {
                yOffsetDirection = value ;
            }
        }
        /// <summary>
        /// The constructor assigns through the properties, which store each value as given with no
        /// checks.
        /// </summary>
        public PointAttachmentInfo ( IPoint2 location , Vector2D xDirection , Vector2D yDirection , Vector2D xOffsetDirection , Vector2D yOffsetDirection ) { point = location ; xDir = xDirection ; yDir = yDirection ; xOffsetDir = xOffsetDirection ; yOffsetDir = yOffsetDirection ; }
    }
}
