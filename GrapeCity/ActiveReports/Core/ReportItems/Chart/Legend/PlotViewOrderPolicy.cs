/*
 * Abstract base for policies that order a chart's plot views. It keeps the chart view passed to
 * its constructor, which must be both a coordinate system view and a holder of plot views.
 * Subclasses do their work in _apply against that view.
 */
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.Core.Common.JavaAdapter;
using GrapeCity.Core.Common.JavaAdapter.Annotation;
using GrapeCity.DataVisualization.Core.Common;
using GrapeCity.Core.Common.JavaAdapter.Ref;

using System.Numerics;
using System.Collections.Concurrent;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend 
{
    /// <summary>
    /// PlotViewOrderPolicy
    /// </summary>
    internal abstract class PlotViewOrderPolicy<TView> : IPlotViewOrderPolicy where TView : ICoordinateSystemView, IPlotViewsHolder
    {
        /// <summary>
        /// Set once in the constructor and not reassigned here.
        /// </summary>
        protected readonly TView chart;

        /// <summary>
        /// _apply
        /// </summary>
        /// <returns>
        /// type:void
        /// </returns>
        public abstract void _apply();
        public PlotViewOrderPolicy(TView chart)
        {
            this.chart = chart;
        }
    }
}
