/*
 * Attaches an annotation at one point given at construction, stored as a clone() of it.
 * pointAttachmentInfo ignores the source and returns that stored point with the default horizontal
 * and vertical vectors for both axes and offsets. It returns null when the constructor got a null
 * point.
 */
namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{
    class FixedPointAttachment : PointAttachmentAgent
    {
        readonly IPoint2 fixedPoint ;
        public override PointAttachmentInfo pointAttachmentInfo ( IInterfaceQueryable source )
        {
            if ( fixedPoint != null )
            {
                return new PointAttachmentInfo ( fixedPoint , VectorFactory . _buildHorizontalVector ( ) , VectorFactory . _buildVerticalVector ( ) , VectorFactory . _buildHorizontalVector ( ) , VectorFactory . _buildVerticalVector ( ) ) ;
            }
            return null ;
        }
        public FixedPointAttachment ( IPoint2 point )
        {
            if ( point != null )
            {
                fixedPoint = point . clone ( ) ;
            }
            else
            {
                fixedPoint = null ;
            }
        }
    }
}
