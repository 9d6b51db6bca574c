/*
 * Groups the inputs for placing one pie label: its position info, the pie centre, the view
 * rectangle around the pie, the walking direction and the layout options. Each is a plain settable
 * property with no checks, and none is derived from another.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// 饼图元素布局计算相关
    /// </summary>
    internal class PieLabelInfo
    {
        private PositionInfo _posInfo;

        private IPoint2 _pieCenter;

        private IRectangle _viewRect;

        private bool _clockwise;

        private LayoutOptions _layoutOption;

        /// <summary>
        /// 文本信息和其他标签文本信息
        /// </summary>
        public PositionInfo posInfo
        {
            get
            {
                return _posInfo;
            }
            set
            {
                _posInfo = value;
            }
        }

        /// <summary>
        /// 饼图中心
        /// </summary>
        public IPoint2 pieCenter
        {
            get
            {
                return _pieCenter;
            }
            set
            {
                _pieCenter = value;
            }
        }

        /// <summary>
        /// 饼图范围
        /// </summary>
        public IRectangle viewRect
        {
            get
            {
                return _viewRect;
            }
            set
            {
                _viewRect = value;
            }
        }

        /// <summary>
        /// 顺时针游走
        /// </summary>
        public bool clockwise
        {
            get
            {
                return _clockwise;
            }
            set
            {
                _clockwise = value;
            }
        }

        /// <summary>
        /// 布局坐标结果信息
        /// </summary>
        public LayoutOptions layoutOption
        {
            get
            {
                return _layoutOption;
            }
            set
            {
                _layoutOption = value;
            }
        }
        /// <summary>
        /// The constructor sets nothing. posInfo, pieCenter, viewRect and layoutOption stay null,
        /// and clockwise stays false, until they are assigned.
        /// </summary>
        public PieLabelInfo()
        {
        }
    }
}
