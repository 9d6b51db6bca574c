/*
 * Base for data label views that hold one label option of type T0 alongside the plot definition
 * passed to the base element. The option can be read directly or passed through a cloner that the
 * subclass supplies.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
     
    
    
    internal abstract class DataLabelViewBase<T0> : ChartElementBase<IPlotDefinition>, IDataLabelDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IPlotDefinitionProvider, IOptionProvider<T0> where T0 : ILabelTemplate 
    {
        private ICloner<T0> _m__propertyBindings;

        protected abstract ICloner<T0> CreateCloner();

        public abstract ILabelContainerView _buildLabelContainerView(IPlotView container);

        protected readonly T0 option;

        public DataLabelViewBase(IPlotDefinition _plotDefinition, T0 option) : base(_plotDefinition)
        {
            this.option = option;
        }

        public T0 _getOption()
        {
            return option;
        }

        /// <summary>
        /// Creates the subclass cloner on first use and reuses the same one on later calls.
        /// </summary>
        private ICloner<T0> _bindings()
        {
            if (_m__propertyBindings == null)
            {
                _m__propertyBindings = CreateCloner();
            }
            return _m__propertyBindings;
        }

        public ILabelTemplate _getDataLabelOption()
        {
            return option;
        }

        /// <summary>
        /// Unlike _getDataLabelOption, which returns the stored option itself, this returns
        /// whatever the cloner's _cloneOf produces for that option.
        /// </summary>
        public ILabelTemplate _cloneOfDataLabelOption()
        {
            return _bindings()._cloneOf(option);
        }

        public IChartConfig _getDvConfigOption()
        {
            return layout._getDvConfigOption();
        }

        public IPlotDefinition _getPlotDefinition()
        {
            return layout;
        }
    }
}
