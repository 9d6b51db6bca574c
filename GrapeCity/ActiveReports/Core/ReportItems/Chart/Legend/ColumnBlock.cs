/*
 * Represents one column of legend items inside a ColumnStrip and keeps the column's cached width,
 * height and widest symbol in step with its item list. Each push, insert or pop changes the list,
 * recomputes all three sizes through UpdateSize, and then calls the parent strip's onColumChange
 * so the strip can react to the new sizes. Item margins come from the item's own view when it
 * supplies one. Otherwise margin builds default padding whose edges depend on the strip's title
 * position and on where this column and the item sit in their lists.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class ColumnBlock : LayoutBlock
    {
        /// <summary>
        /// Strip that owns this column; it is assigned only once, through the private setter in the
        /// constructor, and read for the title position, the column list and the symbolContained
        /// flag.
        /// </summary>
        private ColumnStrip parentStrip;

        /// <summary>
        /// Widest symbol among the items, cached by UpdateSize and added by _width when the strip's
        /// symbolContained flag is false.
        /// </summary>
        private double maxSymbolWidthValue;

        /// <summary>
        /// The parent must not be null, because margin, _width and every mutator read its members
        /// or call onColumChange without checking it first.
        /// </summary>
        public ColumnBlock(ColumnStrip parent)
        {
            this.maxSymbolWidth = EmbeddedArrays.GetDouble(0);
            this.parent = parent;
        }

        public ColumnStrip parent
        {
            get { return parentStrip; }

            private set { parentStrip = value; }
        }

        public double maxSymbolWidth
        {
            get { return maxSymbolWidthValue; }

            set { maxSymbolWidthValue = value; }
        }

        /// <summary>
        /// Returns the item view's own margin unchanged when it has one. Otherwise it builds
        /// default padding and adjusts single edges according to the strip's titlePosition, this
        /// column's place in the strip's list and the item's place in this block's items. CalcWidth
        /// and CalcHeight call it for every item, so any change here alters the column's measured
        /// size.
        /// </summary>
        public IBoundingBox margin(LegendItem2 item)
        {
            var itemMargin = GetItemMargin(item);
            if (itemMargin == null)
            {
                // A new padding object is built on every call, so the edge changes below affect
                // only this result and never a shared default.
                itemMargin =
                new LabelPadding(EmbeddedArrays.GetDouble(29), EmbeddedArrays.GetDouble(29), EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
                GrapeCity.DataVisualization.Options.Position position = parent.titlePosition;
                System.Collections.Generic.List<ColumnBlock> columns = parent.list;

                // Each rule pairs one title position with a test of whether this column or this
                // item is the entry at a fixed index, and then sets one edge to the same table
                // value used for the default padding.
                if ((position == GrapeCity.DataVisualization.Options.Position.Right) &&
                (ArrayExtensions.Get<ColumnBlock>(columns, columns.Count - EmbeddedArrays.GetInt(1)) == this))
                {
                    itemMargin.right = EmbeddedArrays.GetDouble(29);
                }

                if ((position == GrapeCity.DataVisualization.Options.Position.Bottom) &&
                (ArrayExtensions.Get<LegendItem2>(items, items.Count - EmbeddedArrays.GetInt(1)) == item))
                {
                    itemMargin.bottom = EmbeddedArrays.GetDouble(29);
                }

                if ((position == GrapeCity.DataVisualization.Options.Position.Left) &&
                (ArrayExtensions.Get<ColumnBlock>(columns, EmbeddedArrays.GetInt(0)) == this))
                {
                    itemMargin.left = EmbeddedArrays.GetDouble(29);
                }

                if ((position == GrapeCity.DataVisualization.Options.Position.Top) &&
                (ArrayExtensions.Get<LegendItem2>(items, EmbeddedArrays.GetInt(0)) == item))
                {
                    itemMargin.top = EmbeddedArrays.GetDouble(29);
                }

                // These resets run after the position rules and cannot clash with them. With a
                // Left title the left rule above stands; with any other position the matching
                // column's left edge is reset, and top is handled the same way.
                if ((position != GrapeCity.DataVisualization.Options.Position.Left) &&
                (ArrayExtensions.Get<ColumnBlock>(columns, EmbeddedArrays.GetInt(0)) == this))
                {
                    itemMargin.left = EmbeddedArrays.GetDouble(0);
                }

                if (position != GrapeCity.DataVisualization.Options.Position.Top)
                {
                    if (ArrayExtensions.Get<LegendItem2>(items, EmbeddedArrays.GetInt(0)) == item)
                    {
                        itemMargin.top = EmbeddedArrays.GetDouble(0);
                    }
                }
            }

            return itemMargin;
        }

        /// <summary>
        /// Sums each item's height plus its top and bottom margin onto the starting value. For
        /// example, an item 10 high with a top margin of 2 and a bottom margin of 3 adds 15.
        /// </summary>
        private double CalcHeight()
        {
            double height = EmbeddedArrays.GetDouble(0);

            using (System.Collections.Generic.List<LegendItem2>.Enumerator itemEnumerator = items.GetEnumerator())
            {
                while (itemEnumerator.MoveNext())
                {
                    var item = itemEnumerator.Current;
                    var margin = this.margin(item);
                    height += item.height +
                    margin.top + margin.bottom;
                }
            }

            return height;
        }

        /// <summary>
        /// Takes the largest item width plus left and right margin, so the column is as wide as its
        /// widest padded item. For example, an item 40 wide with margins of 5 and 5 gives 50, which
        /// beats an item 45 wide with no margins. The result never falls below the starting value.
        /// </summary>
        private double CalcWidth()
        {
            IBoundingBox margin = default(IBoundingBox);
            double width = EmbeddedArrays.GetDouble(0);
            double temp = EmbeddedArrays.GetDouble(0);
            using (System.Collections.Generic.List<LegendItem2>.Enumerator itemEnumerator = this.items.GetEnumerator())
            {
                while (itemEnumerator.MoveNext())
                {
                    var item = itemEnumerator.Current;
                    margin = this.margin(item);
                    temp = item.width + margin.left + margin.right;
                    if (temp > width)
                    {
                        width = temp;
                    }
                }
            }

            return width;
        }

        /// <summary>
        /// Looks only at each view's symbol width and ignores margins; the largest value seen wins.
        /// </summary>
        private double CalcMaxSymbolWidth()
        {
            double width = EmbeddedArrays.GetDouble(0);
            double temp = EmbeddedArrays.GetDouble(0);
            using (System.Collections.Generic.List<LegendItem2>.Enumerator itemEnumerator = items.GetEnumerator())
            {
                while (itemEnumerator.MoveNext())
                {
                    var item = itemEnumerator.Current;
                    temp = item.view.symbolSize.width;
                    if (temp > width)
                    {
                        width = temp;
                    }
                }
            }

            return width;
        }

        /// <summary>
        /// Every mutator calls this before notifying the parent, so the strip always reads sizes
        /// that match the current items.
        /// </summary>
        private void UpdateSize()
        {
            this.width = this.CalcWidth();
            this.height = this.CalcHeight();
            this.maxSymbolWidth = this.CalcMaxSymbolWidth();
        }

        /// <inheritdoc/>
        public override object _clone()
        {
            // The clone keeps the same parent strip and copies the cached sizes instead of
            // recomputing them. It also does not call onColumChange, so the strip is not notified.
            ColumnBlock a = new ColumnBlock(this.parent)
            {
                items = ArrayExtensions.slice<LegendItem2>(this.items, EmbeddedArrays.GetInt(0)),
                width = this.width,
                height = this.height,
                maxSymbolWidth = this.maxSymbolWidth
            };

            return a;
        }

        /// <inheritdoc/>
        public override void insert(LegendItem2 item)
        {
            // Inserts at a fixed index rather than appending, then refreshes the sizes and
            // notifies the strip, in the same order as push.
            this.items.Insert(EmbeddedArrays.GetInt(0), item);
            this.UpdateSize();
            this.parent.onColumChange();
        }

        /// <inheritdoc/>
        public override void push(LegendItem2 a)
        {
            this.items.Add(a);
            this.UpdateSize();
            this.parent.onColumChange();
        }

        /// <inheritdoc/>
        public override LegendItem2 pop()
        {
            // On an empty list it returns null and leaves the sizes and the strip untouched.
            if (this.items.Count > EmbeddedArrays.GetInt(0))
            {
                var removed = ArrayExtensions.RemoveLast<LegendItem2>(this.items);
                this.UpdateSize();
                this.parent.onColumChange();
                return removed;
            }

            return null;
        }

        /// <summary>
        /// Gives the width the strip should reserve for this column. When symbols are not
        /// contained, the widest symbol is added on top; for example, a width of 50 with a widest
        /// symbol of 12 gives 62.
        /// </summary>
        public double _width()
        {
            if (this.parent.symbolContained)
            {
                return this.width;
            }
            else
            {
                return this.width + this.maxSymbolWidth;
            }
        }
    }
}
