/*
 * Axis view that pairs a category value and a dimension with a linear scale created in the base
 * constructor, and reports a label format and an identifier. _initScale sets the scale domain from
 * the dimension's numeric values, lets explicit min and max options replace those bounds, and pads
 * and bounds the minimum before calling _setDomain. _parallelPlotView recovers the owning view by
 * casting _owner.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelPlotSeries : ChartAxisBase2, AxisView, IView, IInterfaceQueryable
    { 
        private readonly string identifier;

        public CategoryValue _getCategoryValue()
        { 
            return categoryValue;
        }

        public ParallelPlotView _parallelPlotView()
        { 
            // Returns null instead of throwing when the owner is not a ParallelPlotView.
            return (object)_owner as ParallelPlotView;
        }

        public override string _format()
        { 
            // An explicit format on the axis option wins; otherwise the category value's data
            // field format is used.
            string format = (_option().format != null) ?
                _option().format.value : null;
            if (format != null)
            { 
                return format;
            }

            // This assumes categoryValue and its data field definition are non-null, and the
            // constructor does not check them.
            return categoryValue._getDataFieldDefinition()._format;
        }



        protected override string __n77022c4c9bd86bc2abff74ba()
        { 
            return identifier;
        }

        private readonly CategoryValue categoryValue;
        private readonly IDimension dimension;

        public ParallelPlotSeries(ParallelPlotView view, IAxis2 axis, CategoryValue categoryValue, IDimension dimension) 
            : base(view, axis, new LinearScale(new AxisScaleCalculator(), null))
        {
            // Every instance gets the same resource string as its identifier, independent of the
            // dimension or category.
            this.identifier = ResourceStrings.LookupString("", 62333);
            this.categoryValue = categoryValue;
            this.dimension = dimension;
        }

        /// <summary>
        /// 转换为坐标对象
        /// </summary>
        public virtual IPoint2 _toLocation(ChartValue value)
        {
            return null;
        }


        /// <summary>
        /// Each call overwrites the scale's domain, so the result reflects the dimension values and
        /// options at the time of the call.
        /// </summary>
        public virtual void _initScale()
        { 
            var  scale = _scale();
            IDimension scaleMin = dimension;

            double? rawMin = null, rawMax = null;

            {
                var  rawValues = new List<double>();

                if (scaleMin != null)
                {
                    // Null values are skipped, so a dimension holding only nulls gives no
                    // data-based bounds.
                    foreach (var value in scaleMin._dimensionValues())
                    {
                        var  doubleValue = value._value();

                        if (doubleValue != null)
                        {
                            ArrayExtensions.Append(rawValues, new double[] { doubleValue.Value });
                        }
                    }
                }

                // Data bounds are taken only when more values than EmbeddedArrays.GetInt(0) were
                // collected.
                if (rawValues.Count > EmbeddedArrays.GetInt(0))
                {
                    rawMin = HashHelper._findMinValue(rawValues);
                    rawMax = HashHelper._findMaxValue(rawValues);
                }


                ValueOption min = _option().min;
                if (min != null)
                {
                    // Only an option of Type 0 replaces the data bound; options of other types
                    // leave it unchanged.
                    if (min.Type == 0)
                    {
                        rawMin = min.value;
                    }
                }

                ValueOption max = _option().max;
                if (max != null)
                {
                    if (max.Type == 0)
                    {
                        rawMax = max.value;
                    }
                }

                // A missing bound falls back to EmbeddedArrays.GetDouble(0) so the padding
                // arithmetic always has numbers.
                double localMax = (rawMax != null) ? rawMax.Value : EmbeddedArrays.GetDouble(0);
                double localMin = (rawMin != null) ? rawMin.Value : EmbeddedArrays.GetDouble(0);

                // Only the minimum is padded, lowered by the range times
                // EmbeddedArrays.GetDouble(39); the maximum is not adjusted.
                rawMin = localMin - (localMax - localMin) * EmbeddedArrays.GetDouble(39);
                // The padded minimum is used only when it exceeds EmbeddedArrays.GetDouble(0);
                // otherwise that value becomes the lower bound.
                if (rawMin > EmbeddedArrays.GetDouble(0))
                {
                    scale._setDomain(new List<double?>() { rawMin, rawMax });
                }
                else
                {
                    scale._setDomain(new List<double?>() { EmbeddedArrays.GetDouble(0), rawMax });
                }

            }
        }


        public IDimension _getDimension()
        {
            return dimension;
        }

    }
}
