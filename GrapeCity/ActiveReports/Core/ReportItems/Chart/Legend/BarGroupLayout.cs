/*
 * Holds the layout data of one bar group: a spacing value, the Group it lays out and the
 * SeriesLayoutItem entries inside it, all filled in by the constructor through the properties.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System.Collections.Generic;

    using Options;
    using GrapeCity.DataVisualization;
    internal class BarGroupLayout {
        private double spacing;
        private Group group;
        private List<SeriesLayoutItem> items;

        #region constructors

        /// <summary>
        /// The list is stored by reference, so later changes made to it through the caller's
        /// reference are visible through Items.
        /// </summary>
        public BarGroupLayout(double progress, Group scene, List<SeriesLayoutItem> scales) {
            this.Spacing = progress;
            this.Group = scene;
            this.Items = scales;
        }
        #endregion
        #region propperty

        /// <summary>
        /// The spacing value can be set here but is only held in the private field.
        /// </summary>
        public double Spacing {
            set {
                this.spacing = value;
            }
        }

        public Group Group {
            get {
                return this.group;
            }
            set {
                this.group = value;
            }
        }

        public List<SeriesLayoutItem> Items {
            get {
                return this.items;
            }
            set {
                this.items = value;
            }
        }

        #endregion
    }
}
