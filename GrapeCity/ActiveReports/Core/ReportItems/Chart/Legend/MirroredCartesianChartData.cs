namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents a cartesian group of datapoints that may have a mirror group.
    ///
    /// This class defines the base implementation for a <see cref="IMirrorGroup"/> interface.
    /// </summary>
    internal class MirroredCartesianChartData : CartesianChartData, IMirrorGroup, CartesianGroupData, IInterfaceQueryable
    {
        /// <summary>
        /// Holds the mirror group of this group, if any.
        /// </summary>
        public IMirrorGroup _mirrorGroup
        {
            get { return leq; }
            set { leq = value; }
        }

        private readonly IGroupingKeyDefinition leo;
        private readonly bool lep;

        private IMirrorGroup leq;

        /// <summary>
        /// Initializes a new instance of the <see cref="MirroredCartesianChartData"/> class.
        /// </summary>
        /// <param name="forwardDirection">Flag to indicate that the
        ///     group's direction is natural (normal).</param>
        public MirroredCartesianChartData(CartesianPlotDataModel plotData, IDimension x, IDimension y, EncodingDefinition xEnc, IFilterableEncoding g, IDataSlice _sl,
            IGroupingKeyDefinition mirrorDim, bool forwardDirection) : base( plotData, x, y, xEnc, g, _sl)
        {
            // The partner group is linked after construction through the setter, since both groups
            // of a mirrored pair must exist before they can refer to each other.
            _mirrorGroup = null;
            leo = mirrorDim;
            lep = forwardDirection;
        }

        /// <inheritdoc/>
        public IGroupingKeyDefinition _mirrorDimension()
        {
            return leo;
        }

        /// <inheritdoc/>
        public bool _isForwardDirection()
        {
            // True when the group runs in its natural direction; false marks the reversed side of
            // a mirrored pair.
            return lep;
        }
    }
}
