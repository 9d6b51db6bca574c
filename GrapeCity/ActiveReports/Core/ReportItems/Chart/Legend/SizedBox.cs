/*
 * Adds a width and height to a rotatable chart item. The properties accept only positive, non-NaN
 * sizes. The constructor stores the given sizes directly, so a null size becomes 0 without that
 * check. _clone builds a same-sized copy and clones transformInfo when one exists.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SizedBox : RotatableChartItem
    {
        private double boxWidth;

        private double boxHeight;

        /// <summary>
        /// The copy keeps the same size, and transformInfo is carried over as a clone only when it
        /// is set. The rotation constructor argument is left at its default.
        /// </summary>
        public override IAnnotation _clone()
        {
            SizedBox copy = new SizedBox(this.boxWidth, this.boxHeight);
            if (this.transformInfo != null)
            {
                copy.transformInfo = this.transformInfo.clone();
            }
            return copy;
        }

        public double width
        {
            get
            {
                return this.boxWidth;
            }

            // Ignores NaN, zero and negative values and keeps the previous width; setting -5
            // leaves the old width in place. height follows the same rule.
            set
            {
                if (!NumberUtil.isNaN(value) && value > 0d)
                {
                    this.boxWidth = value;
                }
            }
        }

        public double height
        {
            get
            {
                return this.boxHeight;
            }

            set
            {
                if (!NumberUtil.isNaN(value) && value > 0d)
                {
                    this.boxHeight = value;
                }
            }
        }

        public SizedBox(double? initialWidth = default(double?), double? initialHeight = default(double?), double? rotation = default(double?)) : base(rotation)
        {
            // _toNonNullNumber turns a null size into 0. These values skip the positivity check
            // that the properties apply.
            this.boxWidth = HashHelper._toNonNullNumber(initialWidth, 0d);
            this.boxHeight = HashHelper._toNonNullNumber(initialHeight, 0d);
        }
    }
}
