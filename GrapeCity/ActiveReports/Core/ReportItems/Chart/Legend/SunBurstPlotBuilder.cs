/*
 * Builds the sunburst plot definition and its view, but only for hierarchical data that can form
 * more than one ring. SunBurstPlotBuilder returns a SunburstPlotDefinition when three checks pass:
 * the plot type is SunBurst, the config's axisMode is _Hierarchical or Radial, and the
 * hierarchical detail encoding is an IMultiFieldSortDefinition with more than one data field. If
 * any check fails, it returns null. The definition runs the axis-mode and field-count checks again
 * in CreateViewCore before it creates a SunburstPlotView. It reports its plot type as "Sunburst"
 * on a "Radial" coordinate system.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.GrapeCityAPI;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SunburstPlotDefinition<T0> : PlotDefinitionBase3<T0> where T0 : IPlotAreaDefinition
    {

        public SunburstPlotDefinition(T0 chart, IDataSchema data, PlotConfig3 config) : base(chart, data, config, null) { }

        protected override IPlotView CreateViewCore(ICoordinateSystemHostView part, IPlotData option)
        {
            // Only a PlotContext3 option can produce a view; any other option type falls through
            // and returns null.
            if (option is PlotContext3 sbpv)
            {
                // _plotConfigOption comes from the base class and holds the config passed to the
                // constructor, so this test matches the builder's check on view.config.axisMode.
                if (_plotConfigOption.axisMode == AxisMode._Hierarchical || _plotConfigOption.axisMode == AxisMode.Radial)
                {
                    IMultiFieldSortDefinition fieldDef = null;
                    if (_getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition() is IMultiFieldSortDefinition hechc)
                    {
                        fieldDef = hechc;
                    }
                    // A single field gives only one level, so it yields no view. For example, one
                    // field means Count is 1 and the method returns null, while two fields give a
                    // sunburst view.
                    if (fieldDef != null && fieldDef._dataFieldDefinitions != null && fieldDef._dataFieldDefinitions.Count > 1)
                    {
                        return new SunburstPlotView<ICoordinateSystemHostView, SunburstPlotDefinition<T0>>(part, this, sbpv);
                    }
                }
            }
            return null;
        }

        public override string _getType()
        {
            return "Sunburst";
        }

        public override string _getCoordinateSystemType()
        {
            return "Radial";
        }

    }

    internal class SunBurstPlotBuilder : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {

        public SunBurstPlotBuilder()
        {
            name = "SunBurstPlotBuilder";
            type = PluginType.PlotDefinitionBuilder;
            // The priority value is read from the shared EmbeddedArrays table instead of being
            // written as a literal.
            priority = EmbeddedArrays.GetDouble(1);
        }

        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition chart, PlotConfig3 view, IPlotCoordinateSystems plot)
        {
            if (view.type == GetPlotTypeName.SunBurst)
            {
                if (view.config != null)
                {
                    if (view.config.axisMode == AxisMode._Hierarchical || view.config.axisMode == AxisMode.Radial)
                    {
                        // The data schema is looked up on the chart by the data name that the plot
                        // config carries.
                        var thd = new SunburstPlotDefinition<ICoordinateLayoutDefinition>(chart, chart._findDataSchema(view.data),view);
                        IMultiFieldSortDefinition fieldDef = null;
                        if (thd._getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition() is IMultiFieldSortDefinition hechc)
                        {
                            fieldDef = hechc;
                        }
                        // This repeats the more-than-one-field rule from CreateViewCore, so a
                        // definition is only returned when its view can also be created.
                        if (fieldDef != null && fieldDef._dataFieldDefinitions.Count > 1)
                        {
                            return thd;
                        }
                    }
                }
            }
            return null;
        }
        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
        public IInterfaceQueryable queryInterface(string type)
        {
            // The builder answers both as a plot definition builder and as a builder policy, and
            // returns null for any other interface type.
            if (type == PluginType.PlotDefinitionBuilder || type == PluginType.PlotDefinitionBuilderPolicy)
            {
                return this;
            }
            return null;
        }

        public static readonly SunBurstPlotBuilder _defaultPlugin = new SunBurstPlotBuilder();
    }
}
