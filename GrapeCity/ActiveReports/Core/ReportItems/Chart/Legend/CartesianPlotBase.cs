/*
 * Shared base for cartesian plot definitions that turns plot config and encoding options into
 * cartesian encodings and plot data. Encodings come from CartesianEncodingBuilder and data from
 * PlotDataBuilder. It also reports axis mode, axis swapping, mirroring support, and the
 * coordinate-system and data-model type strings. The view order comparer is built once in the
 * constructor from this object's hover policy, config and encodings.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class CartesianPlotBase<T0> : PlotDefinitionBase2<T0, IEncodingsDefinition>, SeriesDefinition, IGenericEncodingsHost<IEncodingsDefinition>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, ISwapAxesProvider, IAxisModeProvider, IMirrorablePlotDefinition where T0 : IPlotAreaDefinition
    {
        /// <summary>
        /// Built in the constructor from state the base constructor has already set up. It reflects
        /// the selection mode and stack encoding as they were at that moment and is not rebuilt
        /// later.
        /// </summary>
        private IComparer2<IView> visualViewOrderComparer;
        public CartesianPlotBase(T0 a, IDataSchema b, PlotConfig3 c, ILegendSymbolViewFactory d) : base(a, b, c, d, new LegendSymbolApplier())
        {
            _visualViewOrderComparer = new VisualViewOrderComparer(this);
        }

        public IComparer2<IView> _visualViewOrderComparer
        {
            get { return visualViewOrderComparer; }
            private set { visualViewOrderComparer = value; }
        }

        public virtual bool _getSwapAxes()
        {
            return _plotConfigOption.swapAxes;
        }

        public AxisMode _getAxisMode()
        {
            return _plotConfigOption.axisMode;
        }

        protected override IEncodingsDefinition CreateEmptyEncodingsDefinition()
        {
            // Each list slot gets an empty list while the other slots stay null, which gives a
            // definition with no fields bound.
            return new CartesianEncodings(this, null, new List<IGroupedFieldDefinition>(), new List<IFilterableEncoding>(), null, null, null, null, null,
                new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), null);
        }

        protected override IEncodingsDefinition CreateEncodingsDefinition(EncodingOptions a)
        {
            return new CartesianEncodingBuilder()._buildEncodingsDefinition(this, a);
        }

        protected override IPlotData CreateDataCore(IDataSource2 a)
        {
            return new PlotDataBuilder<SeriesDefinition>()._buildPlotData(this, a);
        }

        /// <summary>
        /// Mirroring is refused for XY mode and for X mode with swapped axes; otherwise it depends
        /// only on whether a category encoding exists. For example, mode X with no swap and a
        /// category encoding gives true, but mode X with swap on gives false. Because _getSwapAxes
        /// is virtual, an override changes this result.
        /// </summary>
        public virtual bool _supportMirror()
        {
            AxisMode a = _plotConfigOption.axisMode;
            switch (a)
            {
                case AxisMode.X:
                    if (_getSwapAxes())
                    {
                        return false;
                    }
                    break;
                case AxisMode.XY:
                    return false;
            }

            return _getGenericEncodingsDefinition()._getCartesianCategoryEncodingDefinition() != null;
        }

        /// <summary>
        /// Picks the type from the axis mode and from whether a mirror detail encoding exists.
        /// Without one, X, XY and any other mode map to CARTEASIAN_2D, RADAR and X_GRID; with one,
        /// they map to DISCRETE_X_Y, RADIUS_ANGLE and MULTI_X_Y.
        /// </summary>
        public override string _getCoordinateSystemType()
        {
            AxisMode a = _plotConfigOption.axisMode;
            bool b = _getGenericEncodingsDefinition()._getMirrorDetailEncodingDefinition() != null;
            if (b == false)
            {
                if (a == AxisMode.X)
                {
                    return DvCoordinateSystemTypes.CARTEASIAN_2D;
                }
                else if (a == AxisMode.XY)
                {
                    return DvCoordinateSystemTypes.RADAR;
                }
                else
                {
                    return DvCoordinateSystemTypes.X_GRID;
                }
            }
            else
            {
                if (a == AxisMode.X)
                {
                    return DvCoordinateSystemTypes.DISCRETE_X_Y;
                }
                else if (a == AxisMode.XY)
                {
                    return DvCoordinateSystemTypes.RADIUS_ANGLE;
                }
                else
                {
                    return DvCoordinateSystemTypes.MULTI_X_Y;
                }
            }
        }

        public override string _getDataModelType()
        {
            return DvDataModelTypes.CARTESIAN;
        }
    }
}
