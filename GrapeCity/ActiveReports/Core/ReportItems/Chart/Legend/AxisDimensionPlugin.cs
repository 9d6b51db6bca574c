/*
 * Copies dimensions from other data axes onto an axis view whose type matches the type named in
 * the plugin arguments. apply reads the options, either directly when they implement IAxisTyped or
 * wrapped in AxisOptions with the optional strict mode. It compares their type to the view's
 * axisType and, on a match, feeds every dimension of every other IAxisDataView in the list to the
 * view's _applyDimension. queryInterface returns the same instance for both "IPlugin" and
 * "ISetBinding".
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisDimensionPlugin : ISeriesStyleApplier, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;
        public AxisDimensionPlugin()
        {
            name = "D0000";
            type = "D0001";
            priority = 1;
        }
        public string name
        {
            get
            {
                return _name;
            }
            private set
            {
                _name = value;
            }
        }
        public string type
        {
            get
            {
                return _type;
            }
            private set
            {
                _type = value;
            }
        }
        public double priority
        {
            get
            {
                return _priority;
            }
            private set
            {
                _priority = value;
            }
        }
        public void apply(IAxisView axisView, System.Collections.Generic.List<IAxisView> axisViews, IPlugin plugin)
        {
            // With no plugin or no arguments, nothing is applied and the view is left unchanged.
            if (plugin != null && plugin.arguments != null)
            {
                IChartOption options = plugin.arguments;
                System.Nullable<bool> strictMode = (options is IStrictModeOption strictOption ? strictOption._strictMode : default(System.Nullable<bool>));
                IAxisTyped axisOptions = (plugin.arguments is IAxisTyped typedOptions ? typedOptions : new AxisOptions(options.option(), strictMode));
                // A type that does not match leaves the view untouched, even when other data axes
                // exist.
                if (axisOptions.type == axisView.axisType)
                {
                    foreach (var otherView in axisViews)
                    {
                        // The target view itself and views without a data model are skipped. Only
                        // dimensions from other data axes are applied, in list order and then in
                        // each model's dimension order.
                        if (otherView == axisView || !(otherView is IAxisDataView))
                        {
                            continue;
                        }
                        IDimension[] dimensions = ((otherView as IAxisDataView)._getAxisDataModel())._getDimensions();
                        for (int index = 0; index < dimensions.Length; index += 1)
                        {
                            IDimension dimension = dimensions[index];
                            axisView._applyDimension(dimension);
                        }
                    }
                }
            }
        }
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == "IPlugin")
            {
                return this;
            }
            else if (interfaceName == "ISetBinding")
            {
                return this;
            }
            return null;
        }
        public static readonly AxisDimensionPlugin _defaultPlugin = new AxisDimensionPlugin();
    }
}
