/*
 * Holds the layout of one pie arc as plain read/write properties: start angle, sweep, rotation
 * angle, size, radius and label offset. No property validates its value or derives it from
 * another. Sweep is not checked against the start angle, and radius is not tied to size, so
 * keeping them consistent is up to the code that fills them in.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// pie图相关计算 - 扇区 扇角 和扇区信息
    /// </summary>
    internal class ArcLayout
    {
        private double _startAngle;

        private double _sweep;

        private double _angle;

        private ISize _size;

        private double _radius;

        private double _offset;

        /// <summary>
        /// 起始角
        /// </summary>
        public double startAngle
        {
            get
            {
                return _startAngle;
            }
            set
            {
                _startAngle = value;
            }
        }

        /// <summary>
        /// 扇形角
        /// </summary>
        public double sweep
        {
            get
            {
                return _sweep;
            }
            set
            {
                _sweep = value;
            }
        }

        /// <summary>
        /// 旋转角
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
        /// 扇形尺寸 w h
        /// </summary>
        public ISize size
        {
            get
            {
                return _size;
            }
            set
            {
                _size = value;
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
        /// 标签的偏移量
        /// </summary>
        public double offset
        {
            get
            {
                return _offset;
            }
            set
            {
                _offset = value;
            }
        }
        /// <summary>
        /// The constructor sets nothing. The doubles start at 0 and size starts as null, so reading
        /// size before assigning it yields null.
        /// </summary>
        public ArcLayout()
        {
        }
    }
}
