/*
 * Carries the geometry of one sunburst ring: its center, inner radius, outer radius, start and
 * sweep angles, gap and margin, plus the child nodes drawn in it. The constructor keeps only the
 * children that report themselves visible. RingThickness is derived from the outer radius and
 * InnerRadius when it is read.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.GrapeCityAPI;
using GrapeCity.DataVisualization.Layout;
using GrapeCity.DataVisualization.Layout._4_1_0;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SunBurstPlotFormatter
    {
        /// <summary>
        /// The outer radius is set only through the constructor, while InnerRadius stays writable,
        /// so changing InnerRadius later changes RingThickness.
        /// </summary>
        private readonly double _radius;

        public double InnerRadius { get; set; }
        public double StartAngle { get; set; }
        public double SweepAngle { get; set; }
        public List<IHierarchicalPointView> VisibleNodes { get; set; }
        public double Gap { get; set; }
        public double Margin { get; set; }
        public double CenterX { get; set; }
        public double CenterY { get; set; }

        public SunBurstPlotFormatter(List<IHierarchicalPointView> visibleChildren, double margin, double centerX, double innerRadius, double _radius, double sweepAngle, double startAngle, double centerY, double gap)
        {
            // The list is filtered through _isVisible() once, at construction, so a node that
            // becomes visible later is not picked up.
            VisibleNodes = visibleChildren.filter(x => x._isVisible());
            this.Margin = margin;
            this.CenterX = centerX;
            this.InnerRadius = innerRadius;
            this._radius = _radius;
            this.SweepAngle = sweepAngle;
            this.StartAngle = startAngle;
            this.CenterY = centerY;
            this.Gap = gap;
        }

        public double RingThickness
        {
            // For example, an outer radius of 100 and an InnerRadius of 40 give a thickness of 60.
            get { return _radius - InnerRadius; }
        }
    }
}
