/*
 * Holds the shared plot-definition logic for parallel plots. The constructor stores the
 * coordinate-system type, builds a hover-order comparer for views and resolves a
 * ParallelPlotConfigOption from the plot config, and all three are kept for the object's lifetime.
 * Encodings and plot data are produced by handing this definition to EncodingsBuilder2 and
 * PlotDataBuilder2, so those builders can read the getters here. The swap-axes flag is read from
 * _plotConfigOption on each call rather than cached.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class ParallelPlotBase<T0> : PlotDefinitionBase2<T0, IEncodingsDefinition2>, PlotDefinition2, IGenericEncodingsHost<IEncodingsDefinition2>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget,ILegendPickPolicyProvider,IPaletteColorProviderHost,ISwapAxesProvider where T0 : IPlotAreaDefinition
    {
        private readonly string coordinateSystemType;
        private readonly ParallelPlotConfigOption parallelPlotConfigOption;

        private IComparer2<IView> visualViewOrderComparer;

        public ParallelPlotBase(T0 plotArea, IDataSchema dataSchema, PlotConfig3 plotConfig, string coordinateSystemType, ILegendSymbolViewFactory legendSymbolViewFactory, ILegendAdopter legendAdopter)
            : base(plotArea, dataSchema, plotConfig, legendSymbolViewFactory, legendAdopter)
        {
            this.coordinateSystemType = coordinateSystemType;
            // The comparer is built before the config option is resolved and receives this, so
            // during its construction parallelPlotConfigOption is still null.
            _visualViewOrderComparer = CreateVisualViewOrderComparer();
            parallelPlotConfigOption = CreateParallelPlotConfigOption(_plotConfigOption);
        }


        public IComparer2<IView> _visualViewOrderComparer
        {
            get
            {
                return visualViewOrderComparer;
            }
            // The setter is private and is used only by the constructor, so the comparer is fixed
            // after construction.
            private set
            {
                visualViewOrderComparer = value;
            }
        }

        public bool _getSwapAxes()
        {
            return _plotConfigOption.swapAxes;
        }

        public ParallelPlotConfigOption _getParallelPlotConfigOption()
        { 
            return parallelPlotConfigOption;
        }

        protected override IEncodingsDefinition2 __nff8c0dca41cfb35f2bafe21d(EncodingOptions options)
        {
            return new EncodingsBuilder2()._buildEncodingsDefinition(this, options);
        }

        protected override IPlotData CreateDataCore(IDataSource2 dataSource)
        {
            return new PlotDataBuilder2()._buildPlotData(this, dataSource);
        }

        protected IComparer2<IView> CreateVisualViewOrderComparer()
        {
            return new HoverVisualOrderComparer(this);
        }

        /// <summary>
        /// Returns config itself when it is already typed. Otherwise it wraps the raw option only
        /// if that option has the property named by resource string 60182, and it returns null in
        /// every other case, including a raw option without that property.
        /// </summary>
        private ParallelPlotConfigOption CreateParallelPlotConfigOption(PlotConfig2 config)
        {
            if (config is ParallelPlotConfigOption) return config as ParallelPlotConfigOption;
            // A missing raw option skips the property check and leads to null.
            if (config.option() != null)
            {
                if (JsonElementReader.HasProperty(config.option().Value, ResourceStrings.LookupString("", 60182)))
                {
                    return new ParallelOptions
                    (
                        config.option(),
                        (config is IStrictModeOption) ? ((IStrictModeOption)config)._strictMode : (System.Nullable<bool>)null
                    );
                }
            }

            return null;
        }

        /// <summary>
        /// The data model type name is looked up in the resource table rather than written as a
        /// literal.
        /// </summary>
        public override string _getDataModelType()
        {
            return ResourceStrings.LookupString("", 61272);
        }

        /// <summary>
        /// Returns the value given to the constructor unchanged.
        /// </summary>
        public override string _getCoordinateSystemType()
        {
            return coordinateSystemType;
        }

    }


}
