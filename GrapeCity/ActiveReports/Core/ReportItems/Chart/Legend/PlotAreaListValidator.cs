/*
 * Copies plot-area configs into a new list, filling each missing row with the config's input index
 * and each missing column with one default. A config whose row and column pair already appears in
 * the result is dropped after raising a validation error. Null or empty input gives an empty list
 * rather than null.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotAreaListValidator : ValidatorBase<List<PlotAreaConfig>>
    {
        public PlotAreaListValidator(bool strict) : base(strict)
        {
        }
        public override List<PlotAreaConfig> validate(List<PlotAreaConfig> value, string propertyName, object target)
        {
            List<PlotAreaConfig> result = new List<PlotAreaConfig>();
            if (value == null || value.Count == 0)
            {
                return result;
            }
            // defaultColumn never changes in the loop, so every config without a column gets the
            // same one.
            int defaultColumn = EmbeddedArrays.GetInt(0);
            for (int index = EmbeddedArrays.GetInt(0); index < value.Count; index += EmbeddedArrays.GetInt(1))
            {
                PlotAreaConfig config = ArrayExtensions.Get<PlotAreaConfig>(value, index);
                if (config == null)
                {
                    continue;
                }
                if (!config.row.HasValue)
                {
                    // The index also counts skipped null entries, so a null entry leaves a gap in
                    // the defaulted rows. The configs are changed in place, so the caller's
                    // objects keep the filled-in values.
                    config.row = new int?(index);
                }
                if (!config.column.HasValue)
                {
                    config.column = new int?(defaultColumn);
                }
                bool duplicate = EmbeddedArrays.GetInt(0) != 0;
                foreach (PlotAreaConfig existing in result)
                {
                    // Pairs in result are unique because duplicates are never added, so each
                    // config matches at most one earlier entry.
                    if (existing.row == config.row && existing.column == config.column)
                    {
                        // The error carries the result built so far, not the config being dropped.
                        this.ThrowValidationError<List<PlotAreaConfig>>(result, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(76));
                        duplicate = EmbeddedArrays.GetInt(1) != 0;
                    }
                }
                if (!duplicate)
                {
                    PlotAreaConfig[] items = new PlotAreaConfig[EmbeddedArrays.GetInt(1)];
                    items[EmbeddedArrays.GetInt(0)] = config;
                    ArrayExtensions.Append<PlotAreaConfig>(result, items);
                }
            }
            return result;
        }
    }
}
