/*
 * Registers an axis scale policy plugin whose name and type come from ResourceStrings and whose
 * priority is 0. buildAxisScalePolicy offers the plugin itself only for a categorical axis under
 * CARTESIAN_HYBRID scaling, and returns null for every other axis and scale combination.
 * queryInterface answers two names with this instance and passes any other name on to the
 * AxisScaleCalculator lookup.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolAxisScalePlugin : AxisScaleCalculator, IAxisScalePolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        string _name;

        string _type;

        double _priority;

        public SymbolAxisScalePlugin()
        {
            name = ResourceStrings.LookupString("", 57371);
            type = ResourceStrings.LookupString("", 60097);
            priority = 0;
        }

        /// <summary>
        /// One shared instance, built once when the class is first used, so callers need not
        /// construct their own.
        /// </summary>
        public static readonly SymbolAxisScalePlugin defaultPlugin = new SymbolAxisScalePlugin ();

        public ChartSeries3 buildAxisScalePolicy(IAxisModel axis, ValueScaleType scaleType)
        {
            if (scaleType == ValueScaleType.CARTESIAN_HYBRID && axis.axisType == CartesianAxisType.CATEGORICAL)
            {
                return this;
            }

            return null;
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

        public override IInterfaceQueryable queryInterface(string name)
        {
            // Only these two looked-up names resolve to this instance. Every other name goes to
            // the base class lookup instead of returning null.
            if (name == ResourceStrings.LookupString("", 62718) || name == ResourceStrings.LookupString("", 61468))
            {
                return this;
            }

            return base.queryInterface (name);
        }
    }
}
