/*
 * Orders the plot views of a layout by plot type. The plugin builds a PlotViewOrderPolicy only for
 * coordinate system views that are also IPlotLayout, and _apply sorts that layout's _plotViews in
 * place. _getOrder takes each view's key from its plot definition, gives bar views drawn as pies
 * or radial bars on a percentage axis a separate looked-up key, and falls back to an embedded
 * default for keys with no entry.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    // ---begin-doc-comment---
    // Plot view order plugin.
    // ---end-doc-comment---
    internal class PlotViewOrderPlugin : IPlotViewOrderPolicyBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;
        public PlotViewOrderPlugin()
        {
            name = "n8f021d2";
            type = "paq0jwb1";
            priority = EmbeddedArrays.GetDouble(0);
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
        /// <summary>
        /// Any other view gets null, so no ordering policy is applied to it.
        /// </summary>
        public IPlotViewOrderPolicy _buildPlotViewOrderPolicy(ICoordinateSystemView a)
        {
            if (a is global::IPlotLayout) {
                return new PlotViewOrderPolicy(a as global::IPlotLayout);
            }
            return null;
        }
        public IInterfaceQueryable queryInterface(string a)
        {
            if (a == "m6icxi" || a == "lavy3z") {
                return this;
            }
            return null;
        }
    }
    internal class PlotViewOrderPolicy : PlotViewOrderPolicyBase<global::IPlotLayout>
    {
        /// <summary>
        /// Maps plot type keys to order values; it is filled in the constructor and only read
        /// afterwards.
        /// </summary>
        private readonly System.Collections.Generic.Dictionary<string, System.Nullable<double>> _plotTypeOrders;
        public PlotViewOrderPolicy(global::IPlotLayout a) : base(a)
        {
            _plotTypeOrders = new System.Collections.Generic.Dictionary<string, System.Nullable<double>>()
            {
                { "kq4qky6vys", EmbeddedArrays.GetInt(6) },
                { "yoy8fap9peg", EmbeddedArrays.GetInt(60) },
                { "tdejwe", EmbeddedArrays.GetInt(137) },
                { "ldnhfux3", EmbeddedArrays.GetInt(138) },
                { "v8csfzbk", EmbeddedArrays.GetInt(73) },
            };
        }
        public override void _apply()
        {
            PlotViewOrderPolicy order_this = this;
            // The comparator subtracts view0's order from view1's, which reverses an ascending
            // comparison, so views with higher order values sort ahead.
            ArrayExtensions.SortWith<IPlotView>(order_this._plotView._plotViews, (plotView0, plotView1) => order_this._getOrder(plotView1) - order_this._getOrder(plotView0));
        }
        private double _getOrder(IPlotView a)
        {
            string key = a._getPlotDefinition()._plotOption.type;
            if (a is BarPlotView) {
                BarPlotView view = a as BarPlotView;
                double innerRadius = view._innerRadius();
                // Every part must hold for a radial bar: a nonzero axis mode, an inner radius
                // strictly between two embedded bounds, and a cluster value equal to the embedded
                // one.
                bool isRadialBar = (int)view._getAxisMode() != 0
                    && EmbeddedArrays.GetDouble(0) < innerRadius
                    && innerRadius < EmbeddedArrays.GetDouble(1)
                    && BarClusterTracker._barExtension(view._cartesianCoordinateSystemView())._cluster() == EmbeddedArrays.GetDouble(1);
                System.Collections.Generic.List<IAxis2> axisOptions = a._getPlotDefinition()._axisOptions;
                IAxis2 axis = HashHelper._find<IAxis2>(axisOptions, (c) => (int)c.type == EmbeddedArrays.GetInt(1));
                // The view counts as percentage only if percentage is set and true, and a scale
                // exists whose type equals the embedded value; a missing scale type is read as its
                // default.
                bool isPercentage = axis != null
                    && axis.percentage.HasValue
                    && axis.percentage.Value
                    && axis.scale != null
                    && (int)axis.scale.type.GetValueOrDefault() == EmbeddedArrays.GetInt(1);
                if ((view._isPie() || isRadialBar) && isPercentage) {
                    key = ResourceStrings.LookupString("", 58526);
                }
            }
            // When the lookup yields no value, the embedded default order is returned below.
            System.Nullable<double> n = DictionaryExtensions.get<string, System.Nullable<double>>(_plotTypeOrders, key);
            if (n.HasValue) {
                return n.Value;
            }
            return EmbeddedArrays.GetDouble(0);
        }
    }
}
