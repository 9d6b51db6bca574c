/*
 * Holds the layout data of one series inside a bar group: a dimension value, its symbol data
 * points and a list of sizes, all set through the constructor and exposed as read-write
 * properties.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System.Collections.Generic;

    using GrapeCity.DataVisualization;

    internal class SeriesLayoutItem {
        private IDimensionValue definition;
        private List<SymbolDataPoint> entries;
        private List<ISize> markers;

        #region constructors

        /// <summary>
        /// The lists are stored by reference, so changes made through the caller's references show
        /// through Entries and Markers.
        /// </summary>
        public SeriesLayoutItem(IDimensionValue scale, List<SymbolDataPoint> axes, List<ISize> marks) {
            this.Definition = scale;
            this.Entries = axes;
            this.Markers = marks;
        }
        #endregion
        #region propperty

        public IDimensionValue Definition {
            get {
                return this.definition;
            }
            set {
                this.definition = value;
            }
        }

        public List<SymbolDataPoint> Entries {
            get {
                return this.entries;
            }
            set {
                this.entries = value;
            }
        }

        public List<ISize> Markers {
            get {
                return this.markers;
            }
            set {
                this.markers = value;
            }
        }

        #endregion
    }
}
