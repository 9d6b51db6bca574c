/*
 * Legend rule plugin that judges points by whether their display value rose relative to the
 * previous value. It is its own rule builder, plugin info and interface provider, and one shared
 * instance is exposed as _defaultPlugin. LegendItemRuleBuilders accepts it as a builder, and
 * buildRule returns that same instance for a matching rule type.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class IncreaseLegendItemRule : LegendRule, LegendRuleBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string pluginName;
        private string pluginType;
        private double pluginPriority;

        /// <summary>
        /// Name and type share one resource entry; priority, reported as rulePriority, comes from
        /// the embedded table.
        /// </summary>
        public IncreaseLegendItemRule()
        {
            name = ResourceStrings.LookupString("", 63132);
            type = ResourceStrings.LookupString("", 63132);
            priority = EmbeddedArrays.GetDouble(0);
        }

        public string ruleType
        {
            get
            {
                return ResourceStrings.LookupString("", 60554);
            }
        }

        public double rulePriority
        {
            get
            {
                return priority;
            }
        }

        public bool conformity(IPointView2 view)
        {
            if (view is IPointView)
            {
                IPreviousValue displayValue = (view as IPointView)._getDisplayValue();
                if (displayValue != null)
                {
                    double current = displayValue.value.HasValue
                        ? displayValue.value.Value
                        : EmbeddedArrays.GetDouble(0);
                    double? previous = displayValue.previous;
                    if (previous.HasValue)
                    {
                        // The comparison maps to 0 when current is at least previous and to 1
                        // otherwise, and the result is whether that value equals the embedded
                        // integer. For current 5 and previous 3, the mapped value is 0.
                        return (current >= previous.Value ? 0 : 1) == EmbeddedArrays.GetInt(0);
                    }
                    // With no previous value, the same mapping is applied against the embedded
                    // default, and a missing current value was already replaced by that default.
                    return (current >= EmbeddedArrays.GetDouble(0) ? 0 : 1) == EmbeddedArrays.GetInt(0);
                }
            }
            // Points that are not IPointView, or that have no display value, get a fixed answer
            // from the embedded table.
            return EmbeddedArrays.GetInt(0) != 0;
        }

        public LegendRule buildRule(IPlotDefinition definition, string ruleTypeName)
        {
            // The definition is not read; a matching type gets this shared instance, and anything
            // else gets null, so the resolver moves to the next builder.
            if (ruleTypeName == ruleType)
            {
                return this;
            }
            return null;
        }

        public string name
        {
            get
            {
                return pluginName;
            }
            private set
            {
                pluginName = value;
            }
        }

        public string type
        {
            get
            {
                return pluginType;
            }
            private set
            {
                pluginType = value;
            }
        }

        public double priority
        {
            get
            {
                return pluginPriority;
            }
            private set
            {
                pluginPriority = value;
            }
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 58720)
                || interfaceName == ResourceStrings.LookupString("", 60789)
                || interfaceName == ResourceStrings.LookupString("", 58556))
            {
                return this;
            }
            return null;
        }

        public static readonly IncreaseLegendItemRule _defaultPlugin = new IncreaseLegendItemRule();
    }
}
