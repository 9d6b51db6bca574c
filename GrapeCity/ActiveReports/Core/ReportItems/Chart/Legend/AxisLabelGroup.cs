/*
 * Provides a categorical axis label that stands for several chart values. On a categorical scale
 * its text is resolved again on every read, its hash covers all of its keys, and its related
 * models come from its child parts.
 */
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisLabelGroup : TemplatedAxisLabel
    {
        public AxisLabelGroup(
            IAxisView bound_model,
            string name,
            ChartValue key,
            List<ChartValue> keys,
            List<string> labels = null) : base(bound_model, name, key, keys, labels)
        {
        }

        public override string label
        {
            get
            {
                if (_getAxisView()._getScaleType() == GrapeCity.DataVisualization.Core.Models.ScaleType.Categorical)
                {
                    var categoryLabel = ResolveLabelText();

                    if (categoryLabel != null)
                    {
                        // The text is stored in pqr, so a null result keeps the text from an
                        // earlier read.
                        pqr = categoryLabel;
                    }
                }

                return pqr;
            }
        }

        protected override string ComputeKeyHash()
        {
            var keys = ArrayExtensions.Join<ChartValue>(_keys, "");

            return HashHelper._hashCode("axis-category" + keys);
        }

        public override List<IChartElement3> relatedModels()
        {
            // Collects each child's related models in child order and keeps any duplicates.
            var result = new List<IChartElement3>();
            foreach (var child in _getChildren())
            {
                foreach (var model in child.relatedModels())
                {
                    ArrayExtensions.Append(result, new[] { model });
                }
            }

            return result;
        }
    }
}
