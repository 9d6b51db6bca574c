/*
 * Holds the trackers to draw on a chart and draws them in the order they were appended. Trackers
 * are added and removed one at a time, and _reset replaces the list with a new empty one.
 */
using System;
using System.Linq;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrackerRenderer : IHitTester
    {
        private List<ITrackerRenderable> trackers;

        public TrackerRenderer() : base()
        {
            this.trackers = new List<ITrackerRenderable>();
        }
        
        public void render(IChartRenderer renderer)
        {
            foreach (ITrackerRenderable tracker in trackers)
            {
                tracker.Draw(renderer);
            }
        }
        
        public IHitTestResult hitTest(IPoint2 point)
        {
            return null;
        }
        
        public void _appendTracker(ITrackerRenderable tracker)
        {
            // Duplicates are kept, and each appended copy is drawn.
            ArrayExtensions.Append(trackers, new ITrackerRenderable[] { tracker });
        }
        
        public void _removeTracker(ITrackerRenderable tracker)
        {
            // Removes the first occurrence that indexOf finds.
            ArrayExtensions.splice(trackers, ArrayExtensions.indexOf(trackers, tracker), 1, Array.Empty<ITrackerRenderable>());
        }
        
        public void _reset()
        {
            trackers = new List<ITrackerRenderable>();
        }
    }
}
