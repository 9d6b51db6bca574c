/*
 * Abstract base for a legend bound to one owning legend item. Its labels start as the item's
 * title. Its kind starts from the item's legend type and can only gain bits later. Definition,
 * option and adopter lookups all go through the owner's plot definition. Init first looks for an
 * initializer among the plot's plugins and, failing that, uses CreateInitializer. Related plot
 * views are those built from the very same plot definition object.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class LegendBase<TItem> : ILegendDefinitionHost, ILegend, IInterfaceQueryable where TItem : ILegendItem
    {
        private List<string> labels;
        private bool available;
        /// <summary>
        /// Bit flags: the initial value comes from LegendHelper._typeToKind, and _applyKind can
        /// only add bits.
        /// </summary>
        private int kind;
        private ILegendItem definition;
        protected readonly TItem owner;

        public List<string> _labels
        {
            get
            {
                return this.labels;
            }
            private set
            {
                this.labels = value;
            }
        }

        public LegendBase(TItem item)
        {
            this.owner = item;
            // The list starts with exactly one entry, the owning item's title.
            this._labels = new List<string>()
            {
                item._getTitle()
            };
            this.available = true;
            this.kind = (int)LegendHelper._typeToKind(item._legendType);
        }

        public ILegendItem _definition1111
        {
            get
            {
                return this.definition;
            }
        }

        /// <summary>
        /// Fallback used by Init when no plugin supplies an initializer; subclasses override it to
        /// provide their own.
        /// </summary>
        protected virtual ILegendInitializer CreateInitializer()
        {
            return null;
        }

        public ILegendAdopter _getLegendAdopter()
        {
            return this._getDefinition()._getPlotDefinition()._legendAdopter;
        }

        public ILegendOptions _getLegendOption()
        {
            return this._getDefinition()._getLegendOption();
        }

        public ILegendItem _getDefinition()
        {
            return this.owner;
        }

        public void Init(IChartPlot plot)
        {
            List<IPlugin> plugins = plot._getDefinition()._plotAreaOption.plugins;
            PluginRegistry pluginCollection = plot._getDefinition()._pluginCollection;
            // Plugin lookup uses the plot's plot-area plugin list and plugin registry and takes
            // priority over CreateInitializer.
            ILegendInitializer initializer = LegendInitializerBuilders._buildInLegnedInitializerBuilders()._findLegendInitializer(this, plugins, pluginCollection);
            if (initializer == null)
                initializer = this.CreateInitializer();
            initializer.Init(plot);
        }

        public LegendVisualType _visualType()
        {
            return this.owner._getVisualType();
        }

        /// <summary>
        /// Compares by reference identity, so views from an equal but separate definition object
        /// are excluded.
        /// </summary>
        public List<IPlotView> _findRelatedPlotViews(IChartPlot plot)
        {
            return ArrayExtensions.filter<IPlotView>(plot._getPlotViews(), e => ReferenceEquals(e._getPlotDefinition(), this.owner._getPlotDefinition()));
        }

        /// <summary>
        /// Bitwise OR accumulates flags: a kind of 1 with value 4 becomes 5, and applying 4 again
        /// leaves 5.
        /// </summary>
        public void _applyKind(int value)
        {
            this.kind = this.kind | value;
        }

        public int Kind()
        {
            return this.kind;
        }

        public bool _getAvailable()
        {
            return this.available;
        }

        public void _setAvailable(bool value)
        {
            this.available = value;
        }

        /// <summary>
        /// Does nothing here; subclasses override it to update the legend for a plot.
        /// </summary>
        public virtual void _refresh(IChartPlot plot)
        {
        }

        /// <summary>
        /// The base answers every name with null.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string name)
        {
            return null;
        }
    }
}
