/*
 * Pairs a Cartesian point with a radius and an angle as three independent settable properties.
 * Nothing converts between them, so changing radius or angle does not move point.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// pie图相关计算
    /// </summary>
    internal class PolarPoint
    {
        private IPoint2 _point;

        private double _radius;

        private double _angle;

        /// <summary>
        /// 位置信息
        /// </summary>
        public IPoint2 point
        {
            get
            {
                return _point;
            }
            set
            {
                _point = value;
            }
        }

        /// <summary>
        /// 半径
        /// </summary>
        public double radius
        {
            get
            {
                return _radius;
            }
            set
            {
                _radius = value;
            }
        }

        /// <summary>
        /// 角度
        /// </summary>
        public double angle
        {
            get
            {
                return _angle;
            }
            set
            {
                _angle = value;
            }
        }
        /// <summary>
        /// point starts as null and both doubles start at 0 until they are set.
        /// </summary>
        public PolarPoint()
        {
        }
    }
}
