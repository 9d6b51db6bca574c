/*
 * Resolves the parallel-axis option for a chart coordinate system from the plot area's
 * configuration once, at construction, and hands it out through _getParallelAxisOption. The option
 * comes either straight from a ParallelPlotAreaOption or from wrapping the raw option in
 * ParallelConfigOptions. On both paths the axis it finds has its plots array length set and its
 * type set to AxisType.Y before it is cached.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

    internal abstract class ParallelAxisBase : ChartElementBase3, AxisDefinition, ICoordinateSystemDefinition, IAxisSource, IAxisTarget
    {
        private ParallelAxisOption parallelAxisOption;


        public ParallelAxisBase(ICoordinateLayoutDefinition layout,
              string type,
              HAlign? horizontalAlign,
              VAlign? verticalAlign,
              ICoordinateSystemViewBuilder viewBuilder
             )
            :
             base
             (
                layout,

                type,
                horizontalAlign, verticalAlign,
                viewBuilder
             )
        {
            // This relies on the base constructor having run so that _getPlotAreaOption can supply
            // the config; the field is assigned only here, so later changes to the plot area
            // option are not picked up.
            parallelAxisOption = CreateParallelAxisOption(_getPlotAreaOption());
        }



        /// <summary>
        /// Returns null when no axis can be found: the config is neither a ParallelPlotAreaOption
        /// nor carries a raw option, or the parallel section or its axis is null.
        /// </summary>
        private ParallelAxisOption CreateParallelAxisOption(PlotAreaConfig config)
        {
            {
                // A typed config takes priority, and the raw option is examined only when this
                // check fails.
                if (config is ParallelPlotAreaOption)
                {
                    var  op = (config as ParallelPlotAreaOption).parallel;
                    var  axisOption = (op == null) ? null : op.axis;
                    if (axisOption != null)
                    {
                        if (axisOption.plots != null)
                        {
                            // The plots array is resized only when it is present; a null plots
                            // array stays null.
                            ArrayExtensions.setLength<string>(axisOption.plots, EmbeddedArrays.GetDouble(0));
                        }
                        axisOption.type = GrapeCity.DataVisualization.Options.AxisType.Y;
                    }
                    return axisOption;
                }


                int k;
                // k only records whether a raw option exists: 0 runs the wrapping path, 1 falls
                // through to return null.
                if (config.option().HasValue)
                {
                    k = 0;
                }
                else
                {
                    k = 1;
                }
                if (k == 0)
                {
                    // The strict-mode flag is passed only when the config implements
                    // IStrictModeOption; otherwise null is passed.
                    var  op = new ParallelConfigOptions(config.option(), (config is IStrictModeOption) ? ((IStrictModeOption)config)._strictMode : (System.Nullable<bool>)null).parallel;
                    var  axisOption = (op == null) ? null : op.axis;
                    if (axisOption != null)
                    {
                        if (axisOption.plots != null)
                        {
                            ArrayExtensions.setLength<string>(axisOption.plots, EmbeddedArrays.GetDouble(0));
                        }
                        axisOption.type = GrapeCity.DataVisualization.Options.AxisType.Y;
                    }
                    return axisOption;
                }




                return null;
            }
        }

        /// <summary>
        /// Returns the cached option, which may be null.
        /// </summary>
        public ParallelAxisOption _getParallelAxisOption()
        { 
            return parallelAxisOption;
        }

    }




}
