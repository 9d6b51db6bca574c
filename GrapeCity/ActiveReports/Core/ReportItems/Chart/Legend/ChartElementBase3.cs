/*
 * Abstract base for one coordinate-system element of a chart layout. It holds the element's type
 * name, optional horizontal and vertical alignment, a view builder, and two lists for plot and
 * axis definitions. Data-schema, chart-config and plot-area lookups are forwarded to the owning
 * layout definition. All setters are private and run only in the constructor, so these references
 * stay fixed after construction, while the contents of the two lists can still change through
 * their getters.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class ChartElementBase3 : ICoordinateSystemDefinition, IAxisSource, IAxisTarget
    {
        #region FIELDS

        private readonly System.Collections.Generic.List<ILayoutContext> axisDefinitions;
        /// <summary>
        /// Owning layout; every lookup method below forwards to it, and the constructor reads its
        /// plugin registry, so it must not be null.
        /// </summary>
        protected readonly ICoordinateLayoutDefinition owner;
        private string type;
        private System.Nullable<GrapeCity.DataVisualization.Options.HAlign> hAlign;
        private System.Nullable<GrapeCity.DataVisualization.Options.VAlign> vAlign;
        private PluginRegistry pluginCollection;
        private System.Collections.Generic.List<IPlotDefinition> plotDefinitions;
        private ICoordinateSystemViewBuilder viewBuilder;
        #endregion
        #region CONSTRUCTORS

        public ChartElementBase3( ICoordinateLayoutDefinition layout, string elementType, System.Nullable<GrapeCity.DataVisualization.Options.HAlign> horizontalAlign, System.Nullable<GrapeCity.DataVisualization.Options.VAlign> verticalAlign, ICoordinateSystemViewBuilder builder )
        {
            owner = layout;
            Type = elementType;
            _hAlign = horizontalAlign;
            _vAlign = verticalAlign;
            _viewBuilder = builder;
            // Each element starts with its own empty axis and plot lists.
            axisDefinitions = new System.Collections.Generic.List<ILayoutContext>();
            _plotDefinitions = new System.Collections.Generic.List<IPlotDefinition>();
            // The registry reference is read once here, so if the layout later assigns a different
            // registry, this element keeps the old one.
            _pluginCollection = layout._pluginCollection;
        }
        #endregion
        #region INTERFACE METHODS
        #region IComponentViewBuilder<TOption>

        public string Type
        {
            get
            {
                return type;
            }
            private set
            {
                type = value;
            }
        }

        public System.Nullable<GrapeCity.DataVisualization.Options.HAlign> _hAlign
        {
            get
            {
                return hAlign;
            }
            private set
            {
                hAlign = value;
            }
        }

        public System.Nullable<GrapeCity.DataVisualization.Options.VAlign> _vAlign
        {
            get
            {
                return vAlign;
            }
            private set
            {
                vAlign = value;
            }
        }

        public PluginRegistry _pluginCollection
        {
            get
            {
                return pluginCollection;
            }
            private set
            {
                pluginCollection = value;
            }
        }

        public System.Collections.Generic.List<IPlotDefinition> _plotDefinitions
        {
            get
            {
                return plotDefinitions;
            }
            private set
            {
                plotDefinitions = value;
            }
        }

        /// <summary>
        /// Unlike the other properties this one has no setter and its backing field is readonly, so
        /// the list instance is fixed for the element's lifetime.
        /// </summary>
        public System.Collections.Generic.List<ILayoutContext> _axisDefinitions
        {
            get
            {
                return axisDefinitions;
            }
        }

        public ICoordinateSystemViewBuilder _viewBuilder
        {
            get
            {
                return viewBuilder;
            }
            private set
            {
                viewBuilder = value;
            }
        }

        public string _getType()
        {
            return Type;
        }

        /// <summary>
        /// Schema lookup by name is passed unchanged to the owner, and whatever the owner returns
        /// for an unknown name is returned as is.
        /// </summary>
        public IDataSchema _findDataSchema( string name )
        {
            return owner._findDataSchema( name );
        }

        public IChartConfig _getDvConfigOption()
        {
            return owner._getDvConfigOption();
        }

        public PlotAreaConfig _getPlotAreaOption()
        {
            return owner._getPlotAreaOption();
        }
        #endregion
        #endregion
    }
}
