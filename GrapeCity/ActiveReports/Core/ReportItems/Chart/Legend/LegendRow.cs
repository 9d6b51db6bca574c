/*
 * Arranges legend items into one row of a LegendItemGroup. Every insert, push or pop remeasures
 * the row (width, height and tallest symbol) and then calls the parent's onRowChange, so the
 * group's totals stay in step with each change. Row sizes include per-item padding from margin,
 * which depends on the group's title position and on where the item and the row sit. _height adds
 * the symbol height when the parent's symbols are not contained.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Options;
    using System.Collections.Generic;

    internal class LegendRow : LayoutBlock
    {
        private LegendItemGroup parentValue;
        /// <summary>
        /// Height of the tallest item symbol in the row, taken from each view's symbolSize.
        /// </summary>
        private double maxSymbolHeightValue;

        public LegendRow(LegendItemGroup parent)
        {
            this.maxSymbolHeight = 0;
            this.parent = parent;
        }

        public LegendItemGroup parent
        {
            get
            {
                return this.parentValue;
            }

            private set
            {
                this.parentValue = value;
            }
        }

        public double maxSymbolHeight
        {
            get
            {
                return this.maxSymbolHeightValue;
            }

            set
            {
                this.maxSymbolHeightValue = value;
            }
        }

        /// <summary>
        /// Returns the padding from mmc when it is non-null; otherwise it builds a default and
        /// adjusts sides by title position and by whether the item is first or last in the row and
        /// the row is first or last in the group.
        /// </summary>
        public IBoundingBox margin(LegendItem2 item)
        {
            IBoundingBox padding = this.mmc(item);
            if (padding != null == false)
            {
                padding = new LabelPadding(EmbeddedArrays.GetDouble(29), EmbeddedArrays.GetDouble(29), 0, 0);
                Position titlePosition = parent.titlePosition;
                List<LegendRow> rows = parent.Items;
                if ((int)titlePosition == EmbeddedArrays.GetInt(2) && this.items.Get(this.items.Count - 1) == item)
                {
                    padding.right = EmbeddedArrays.GetDouble(29);
                }

                if ((int)titlePosition == EmbeddedArrays.GetInt(14) && rows.Get(rows.Count - 1) == this)
                {
                    padding.bottom = EmbeddedArrays.GetDouble(29);
                }

                if ((int)titlePosition == 0 && this.items.Get(0) == item)
                {
                    padding.left = EmbeddedArrays.GetDouble(29);
                }

                if ((int)titlePosition == 1 && rows.Get(0) == this)
                {
                    padding.top = EmbeddedArrays.GetDouble(29);
                }

                // For the first row the top padding is cleared unless the title position is 1, and
                // for the first item the left padding is cleared unless it is 0.
                if ((int)titlePosition != 1 && rows.Get(0) == this)
                {
                    padding.top = 0;
                }

                if ((int)titlePosition != 0 && this.items.Get(0) == item)
                {
                    padding.left = 0;
                }
            }

            return padding;
        }

        /// <summary>
        /// The tallest padded item sets the height: items of height 10 and 14 with top plus bottom
        /// padding of 4 give 18; an empty row gives 0.
        /// </summary>
        private double measureHeight()
        {
            double result = 0;
            foreach (LegendItem2 item in this.items)
            {
                IBoundingBox padding = this.margin(item);
                double itemHeight = item.height + padding.top + padding.bottom;
                if (itemHeight > result)
                {
                    result = itemHeight;
                }
            }

            return result;
        }

        /// <summary>
        /// Sums each item's width plus its left and right padding, so the row is exactly as wide as
        /// its padded items placed end to end.
        /// </summary>
        private double measureWidth()
        {
            double result = 0;
            foreach (LegendItem2 item in this.items)
            {
                IBoundingBox padding = this.margin(item);
                result += item.width + padding.left + padding.right;
            }

            return result;
        }

        private double measureMaxSymbolHeight()
        {
            double result = 0;
            foreach (LegendItem2 item in this.items)
            {
                double symbolHeight = item.view.symbolSize.height;
                if (symbolHeight > result)
                {
                    result = symbolHeight;
                }
            }

            return result;
        }

        /// <summary>
        /// The clone gets a new items list but the same item objects and the same parent.
        /// </summary>
        public override object _clone()
        {
            var clone = new LegendRow(this.parent);
            clone.items = this.items.slice(0);
            clone.width = this.width;
            clone.height = this.height;
            clone.maxSymbolHeight = this.maxSymbolHeight;
            return clone;
        }

        /// <summary>
        /// Width and height both call margin, which looks at the current first and last items, so
        /// this must run after the items change.
        /// </summary>
        private void remeasure()
        {
            this.width = this.measureWidth();
            this.height = this.measureHeight();
            this.maxSymbolHeight = this.measureMaxSymbolHeight();
        }

        /// <summary>
        /// Puts the item at the front of the row, the slot that spilled items are moved into.
        /// </summary>
        public override void insert(LegendItem2 item)
        {
            this.items.splice(0, 0, item);
            this.remeasure();
            this.parent.onRowChange();
        }

        public override void push(LegendItem2 item)
        {
            this.items.Append(item);
            this.remeasure();
            this.parent.onRowChange();
        }

        /// <summary>
        /// Removes the last item; on an empty row it returns null and does not notify the parent.
        /// </summary>
        public override LegendItem2 pop()
        {
            var row = this;
            if (row != null && row.items.Count > 0)
            {
                LegendItem2 item = row.items.RemoveLast();
                this.remeasure();
                this.parent.onRowChange();
                return item;
            }

            return null;
        }

        /// <summary>
        /// With a height of 20 and a maxSymbolHeight of 8, uncontained symbols give 28 and
        /// contained ones give 20.
        /// </summary>
        public double _height()
        {
            if (this.parent.symbolContained == false)
            {
                return this.height + this.maxSymbolHeight;
            }

            return this.height;
        }
    }
}
