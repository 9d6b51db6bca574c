using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents container of legend items.
    /// </summary>
    internal class LegendContext
    {
        #region private fields
        private List<ILegendView> _viewsValue;
        private IPositionedItem _ownerValue;
        #endregion private fields

        /// <summary>
        /// Pairs a group's positioning options with the legend views that belong to it.
        /// </summary>
        public LegendContext(IPositionedItem owner, List<ILegendView> views)
        {
            this.Owner = owner;
            this.Views = views;
        }

        /// <summary>
        /// Gets or sets list of legend items.
        /// </summary>
        public List<ILegendView> Views
        {
            get
            {
                return _viewsValue;
            }

            private set
            {
                _viewsValue = value;
            }
        }

        /// <summary>
        /// Gets or sets legend group positioning options.
        /// </summary>
        public IPositionedItem Owner
        {
            get
            {
                return _ownerValue;
            }

            private set
            {
                _ownerValue = value;
            }
        }
    }
}
