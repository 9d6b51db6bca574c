/*
 * Decides whether an overlay definition can be built for a plot and an option. Only bar, line,
 * scatter and area cartesian plot definitions qualify. The option must also supply a band with
 * both a start and an end. It can do so directly as an axis item, or as a styled option of a
 * matching type that is converted to a PlotBandOption. Qualifying inputs produce a
 * ReferenceBandOverlayDefinition; all other inputs yield null. A shared default instance is
 * exposed through a static field.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ErrorBarOverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string nameValue;
        private string typeValue;
        private double priorityValue;

        /// <summary>
        /// Name and type are read from the same resource entry, so both properties report the same
        /// identifier.
        /// </summary>
        public ErrorBarOverlayPlugin()
        {
            name = ResourceStrings.LookupString("", 57353);
            type = ResourceStrings.LookupString("", 57353);
            priority = EmbeddedArrays.GetDouble(0);
        }

        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition a, IChartOption b, IPlugin c)
        {
            if ((!PlotDefinitionChecks._isBarCartesianPlotDefinition(a) ? 0 : 1) == 0)
            {
                if ((!PlotDefinitionChecks._isLineCartesianPlotDefinition(a) ? 0 : 1) == 0)
                {
                    if ((!PlotDefinitionChecks._isScatterCartesianPlotDefinition(a) ? 0 : 1) == 0)
                    {
                        if (!PlotDefinitionChecks._isAreaCartesianPlotDefinition(a))
                        {
                            return null;
                        }
                    }
                }
            }

            // The axis-item path is final: if the item lacks a start or an end, the method returns
            // null without trying the styled-option path below.
            if (b is IAxisItem)
            {
                IAxisItem d = b as IAxisItem;
                if (!d.start.HasValue || !d.end.HasValue)
                {
                    return null;
                }

                return new ReferenceBandOverlayDefinition(a, d);
            }

            if (b is IStyled)
            {
                IStyled f = b as IStyled;
                if (f.type == ResourceStrings.LookupString("", 62112))
                {
                    // Strict mode is read only from options that implement IStrictModeOption; any
                    // other option passes null into PlotBandOption.
                    System.Nullable<bool> g;
                    if ((!(f is IStrictModeOption) ? 0 : 1) == 0)
                    {
                        g = default(System.Nullable<bool>);
                    }
                    else
                    {
                        g = ((IStrictModeOption) f)._strictMode;
                    }

                    PlotBandOption h = new PlotBandOption(b.option(), g);
                    // A styled option of the matching type whose converted band lacks either bound
                    // falls through to the null at the end.
                    if (h.start.HasValue && h.end.HasValue)
                    {
                        return new ReferenceBandOverlayDefinition(a, h);
                    }
                }
            }

            return null;
        }

        public string name
        {
            get
            {
                return nameValue;
            }
            private set
            {
                nameValue = value;
            }
        }

        public string type
        {
            get
            {
                return typeValue;
            }
            private set
            {
                typeValue = value;
            }
        }

        public double priority
        {
            get
            {
                return priorityValue;
            }
            private set
            {
                priorityValue = value;
            }
        }

        /// <summary>
        /// Returns this instance for either of two interface identifiers and null for any other, so
        /// callers must check the result before using it.
        /// </summary>
        public IInterfaceQueryable queryInterface(string a)
        {
            if (a == ResourceStrings.LookupString("", 62468) || a == ResourceStrings.LookupString("", 61762))
            {
                return this;
            }

            return null;
        }

        public static readonly ErrorBarOverlayPlugin _defaultPlugin = new ErrorBarOverlayPlugin();
    }
}
