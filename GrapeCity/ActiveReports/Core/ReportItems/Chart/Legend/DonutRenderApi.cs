using System;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// This is the default implementation of IDonutRenderApi.
    /// It's also used as Built-In implementation.
    /// </summary>
    internal class DonutRenderApi : IDonutRenderApi, IRenderApi
    {
        private string _api;

        public DonutRenderApi()
        {
            ApiName = "drawDonut";
        }

        public static readonly DonutRenderApi _drawDonutRenderApi = new DonutRenderApi();

        /// <summary>
        /// The API name of this instance.
        /// </summary>
        public string ApiName
        {
            get { return _api; }
            private set { _api = value; }
        }

        /// <summary>
        /// Draws a donut using the provided radius values.
        /// </summary>
        /// <param name="x">X value of donut origin.</param>
        /// <param name="y">Y value of donut origin.</param>
        /// <param name="style">Style property. Can be null.</param>
        /// <param name="font">Font property. Can be null.</param>
        public void drawDonut(IRenderContext2 re, double x, double y, double radialDistance, double segmentHeight,
            double startAngle, double sweepAngle, IRegion style = null, ITransformMatrix font = null)
        {
            if (radialDistance <= 0.0) return;
            if (sweepAngle == 0.0) return;
            if (segmentHeight < 0.0)
            {
                re.drawEllipse(x, y, radialDistance, radialDistance, style, null);
                return;
            }

            if (segmentHeight == radialDistance && sweepAngle >= Math.PI * 2.0)
            {
                var fill = re.fill;
                re.fill = ChartColor._none();
                re.drawEllipse(x, y, radialDistance, radialDistance, style, null);
                re.fill = fill;
                return;
            }

            if (segmentHeight == radialDistance && sweepAngle < Math.PI * 2.0)
            {
                var temp = re.fill;
                re.fill = ChartColor._none();
                IPath path = PathBuilder2._defaultPathBuilder
                    ._buildDonutSegment(x, y, radialDistance, segmentHeight, startAngle, sweepAngle);
                re.drawPath(path, PathFillType.NonZero, LineCap.Butt, LineJoin.Bevel, style, font);
                re.fill = temp;
                return;
            }

            IPath path2 = PathBuilder2._defaultPathBuilder
                ._buildDonutSegment(x, y, radialDistance, segmentHeight, startAngle, sweepAngle);
            re.drawPath(path2, PathFillType.NonZero, LineCap.Butt, LineJoin.Bevel, style, font);
        }
    }
}
