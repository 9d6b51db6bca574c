/*
 * Carries the outcome of one label-placement attempt: whether it succeeded, the result code and
 * whether a retry is allowed. The properties are set independently;
 * GeometryHelper.__getPositionlabelResult keeps success in step with resultCode.
 */
using asg=GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// 用于获取某个位置计算是否有效的信息
    /// </summary>
    internal class PositionLabelResult
    {
        private bool _success;

        private asg.PositionLabelResultCode _resultCode;

        /// <summary>
        /// Defaults to false when the object is built directly, whereas the GeometryHelper factory
        /// defaults it to true.
        /// </summary>
        private bool _canRetry;

        /// <summary>
        /// 是否计算成功
        /// </summary>
        public bool success
        {
            get
            {
                return _success;
            }
            set
            {
                _success = value;
            }
        }

        /// <summary>
        /// 计算无效的原因
        /// </summary>
        public asg.PositionLabelResultCode resultCode
        {
            get
            {
                return _resultCode;
            }
            set
            {
                _resultCode = value;
            }
        }

        /// <summary>
        /// 是否可以重试
        /// </summary>
        public bool canRetry
        {
            get
            {
                return _canRetry;
            }
            set
            {
                _canRetry = value;
            }
        }
    }
}
