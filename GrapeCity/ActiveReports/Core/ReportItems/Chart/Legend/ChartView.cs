/*
 * Turns chart data into a component that lays out, renders and hit-tests a chart view on a render
 * context. The constructor converts each data set into a data source, applies the data's
 * transforms, builds a definition and creates the view from it. EnsureData loads the sources into
 * the view lazily; Model and Layout call it first, Render and HitTest do not, and Paint runs
 * Layout before Render. The object builder and renderer are built on first use and cached, and
 * Dispose releases the view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.ComponentModel;
    using System.Collections.Generic;

    [ToolboxItem( false )]
    internal class ChartView : Component
    {
        #region FIELDS

        private IChartData2 chartData;
        private PluginRegistry plugins;
        private PluginObjectBuilder objectBuilder;
        private IDataSourceCollection dataSources;
        private IChartView view;
        private ISize size;
        private IRenderContext2 renderEngine;
        private IChartRenderer renderer;
        private bool dataLoaded;

        #endregion

        /// <summary>
        /// Runs once, before the first instance or static member is used, so plugins are registered
        /// before any ChartView exists.
        /// </summary>
        static ChartView()
        {
            PluginRegistrar.Register();
        }

        /// <summary>
        /// plugins is assigned before CreateDataSources because that method reaches
        /// GetObjectBuilder, which builds and caches the object builder from this field.
        /// </summary>
        public ChartView( IChartData2 data, ISize viewSize, IRenderContext2 renderContext, PluginRegistry pluginRegistry = null, IImageInfoBuilder imageBuilder = null )
        {
            chartData = data;
            plugins = pluginRegistry;
            dataSources = CreateDataSources( chartData, pluginRegistry );
            IChartDefinition definition = CreateDefinition( data, dataSources, imageBuilder, new List<IPlugin>(), plugins );
            view = definition._createView();
            size = viewSize;
            renderEngine = renderContext;
        }

        public IChartLayoutOptions Model
        {
            get
            {
                // Reading Model can itself trigger the one-time data load and data layout.
                EnsureData();

                if ( view == null )
                {
                    return null;
                }

                IChartLayoutOptions options = view as IChartLayoutOptions;
                if ( options != null )
                {
                    return options;
                }

                return null;
            }
        }

        public IRenderContext2 RenderEngine
        {
            get
            {
                return renderEngine;
            }
        }

        public void Paint()
        {
            Layout();
            Render();
        }

        public void Layout()
        {
            EnsureData();

            if ( renderEngine != null )
            {
                // Viewport setup and the begin/end render pair run even when the view is null,
                // keeping begin and end calls matched.
                IChartRenderer target = GetRenderer();

                target.setViewportSize( size.width, size.height );
                target.beginRender();
                if ( view != null )
                {
                    // The view is laid out into a rectangle as wide and high as the viewport, with
                    // a fresh RenderState per pass.
                    view._layout( target, new RectangleValue( EmbeddedArrays.GetDouble( 0 ), EmbeddedArrays.GetDouble( 0 ), size.width, size.height ), new RenderState() );
                }
                target.endRender();
            }
        }

        public void Render()
        {
            // No EnsureData here, so data must already be loaded by an earlier Layout or Model
            // access.
            if ( renderEngine != null )
            {
                IChartRenderer target = GetRenderer();

                target.setViewportSize( size.width, size.height );
                target.beginRender();
                if ( view != null )
                {
                    view._render( target, new RenderState() );
                }
                target.endRender();
            }
        }

        public IHitTestResult HitTest( IPoint2 point, IPredicate<IHitTestResult> filter = null )
        {
            if ( view == null )
            {
                return null;
            }

            return view._hitTest( point, EmbeddedArrays.GetInt( 0 ), filter );
        }

        #region PROTECTED METHODS

        protected override void Dispose( bool disposing )
        {
            // Clearing the reference makes Model and HitTest return null afterwards.
            base.Dispose( disposing );

            if ( disposing )
            {
                if ( view != null )
                {
                    view.dispose();
                }

                view = null;
            }
        }
        #endregion

        #region PRIVATE METHODS
        #region create plugin object builder

        private PluginObjectBuilder GetObjectBuilder()
        {
            // Built from plugins once, then reused for data sources, the fallback definition, date
            // parsing and string wrapping.
            if ( objectBuilder == null )
            {
                objectBuilder = PluginFactory._buildPluginObjectBuilder( plugins );
            }
            return objectBuilder;
        }
        #endregion

        #region create definition

        private IChartDefinition CreateDefinition( IChartData2 data, IDataSourceCollection sources, IImageInfoBuilder imageBuilder, List<IPlugin> pluginList, PluginRegistry registry )
        {
            // Built-in builders are tried first; a ChartContext is built only when they return
            // null, with a view factory kept in a static field and shared by all instances.
            IChartDefinition definition = DefinitionBuilderRegistry._buildInDvDefinitionBuilders()._dvDefinition( data, sources, imageBuilder, pluginList, registry );
            if ( definition == null )
            {
                PluginObjectBuilder builder = GetObjectBuilder();
                ChartViewFactory<IChartDefinition> factory = ViewCache.SharedDefinition;
                if ( factory == null )
                {
                    factory = new ChartViewFactory<IChartDefinition>( ViewCache.Instance.CreateView );
                    ViewCache.SharedDefinition = factory;
                }
                return new ChartContext( data, sources, registry, builder, imageBuilder, factory );
            }
            return definition;
        }
        #endregion

        #region createDataSourceCollection

        private IDataSourceCollection CreateDataSources( IChartData2 data, PluginRegistry registry )
        {
            DataSourceRegistry sources = new DataSourceRegistry();
            // Null data gives an empty registry without transforms; null data sets and sets that
            // yield no source are skipped.
            if ( data != null )
            {
                List<IDataSet> dataSets = data.Data;
                if ( dataSets != null && dataSets.Count > EmbeddedArrays.GetInt( 0 ) )
                {
                    foreach ( IDataSet dataSet in data.Data )
                    {
                        if ( dataSet != null )
                        {
                            IDataSource2 source = GetObjectBuilder()._buildDataSourceDefinition( dataSet, null )._buildDataSource( dataSet );
                            if ( source != null )
                            {
                                sources._add( source );
                            }
                        }
                    }
                }
                List<ITransform> transforms = data.transform;
                List<IPlugin> pluginList = new List<IPlugin>();

                // Transforms run after all sources are registered, with a date parser built from a
                // new empty plugin list.
                DataSourceTransforms._buildInDataSourceTransforms()._transformDataSources( sources, transforms, GetObjectBuilder()._buildDateParser( pluginList ), pluginList, registry );
            }
            return sources;
        }
        #endregion

        #region initSource

        private void EnsureData()
        {
            if ( view != null )
            {
                // Load and data layout run only while dataLoaded is false and a view exists; the
                // flag is then set from a shared table value.
                if ( !dataLoaded )
                {
                    view._loadDataSources( dataSources );
                    view._layoutData();
                    dataLoaded = EmbeddedArrays.GetInt( 1 ) != 0;
                }
            }
        }
        #endregion

        #region createDrawTarget
        private IChartRenderer GetRenderer()
        {
            // Created once from the view definition's config plugins and the cached object
            // builder, so it needs a non-null view.
            if ( renderer == null )
            {
                List<IPlugin> pluginList = view._getDefinition()._dvConfigOption.plugins;
                PluginRegistry registry = plugins;
                renderer = new ChartRenderer2( renderEngine, GetObjectBuilder()._buildStringWrapPolicy( pluginList ), pluginList, registry );
            }
            return renderer;
        }
        #endregion
        #endregion

        #region ViewCache

        [System.Serializable]
        private sealed class ViewCache
        {
            /// <summary>
            /// Static, so every ChartView shares it; CreateDefinition fills it the first time it is
            /// needed.
            /// </summary>
            public static ChartViewFactory<IChartDefinition> SharedDefinition;
            public static readonly ViewCache Instance = new ViewCache();

            internal IChartView CreateView( IChartDefinition definition )
            {
                return new ControlHost( definition, null, null );
            }
        }

        #endregion
    }
}
