/*
 * Lays legend columns side by side and tracks the strip's total width (the sum of each column's
 * _width()), its tallest column height and that column's position. push adds one column and
 * updates these totals incrementally, while onColumChange recomputes them from scratch. enlarge
 * tries to lower the strip's height by repeatedly spilling items from the tallest column into the
 * columns after it, adding columns as needed. It keeps deep copies of the best layout seen so far
 * and restores one of them when it stops.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Options;
    using System.Collections.Generic;

    internal class ColumnStrip
    {
        private Position titlePositionValue;
        private bool symbolContainedValue;
        private List<ColumnBlock> listValue;
        private double widthValue;
        private double heightValue;
        /// <summary>
        /// Position of the tallest column in list; it stays null until some column is taller than
        /// 0, and enlarge does nothing while it is null.
        /// </summary>
        private double? indexValue;

        public ColumnStrip(bool symbolContained, Position titlePosition)
        {
            this.list = new List<ColumnBlock>();
            this.titlePosition = titlePosition;
            this.symbolContained = symbolContained;
            this.width = 0;
            this.height = 0;
        }

        public Position titlePosition
        {
            get
            {
                return this.titlePositionValue;
            }

            private set
            {
                this.titlePositionValue = value;
            }
        }

        public bool symbolContained
        {
            get
            {
                return this.symbolContainedValue;
            }

            private set
            {
                this.symbolContainedValue = value;
            }
        }

        public List<ColumnBlock> list
        {
            get
            {
                return this.listValue;
            }

            set
            {
                this.listValue = value;
            }
        }

        public double width
        {
            get
            {
                return this.widthValue;
            }

            set
            {
                this.widthValue = value;
            }
        }

        public double height
        {
            get
            {
                return this.heightValue;
            }

            set
            {
                this.heightValue = value;
            }
        }

        public double? index
        {
            get
            {
                return this.indexValue;
            }

            set
            {
                this.indexValue = value;
            }
        }

        /// <summary>
        /// Appends a column and folds its size into the running totals without rescanning the other
        /// columns.
        /// </summary>
        public void push(ColumnBlock column)
        {
            // With an empty list the width becomes this column's alone, discarding any earlier
            // value.
            if (this.list.Count == 0)
            {
                this.width = column._width();
            }
            else
            {
                this.width += column._width();
            }

            // Strictly greater, so on a tie the earlier column keeps index; pushing heights 30
            // then 50 with _width 40 and 25 gives height 50, index 1, width 65.
            if (column.height > this.height)
            {
                this.height = column.height;
                // Count is read before the append, so it equals the new column's position.
                this.index = this.list.Count;
            }

            this.list.Append(column);
        }

        /// <summary>
        /// Rebuilds width, height and index from every column; with an empty list both sizes end at
        /// 0 and index keeps its old value.
        /// </summary>
        public void onColumChange()
        {
            this.height = 0;
            this.width = 0;
            for (int i = 0; i < this.list.Count; i += 1)
            {
                ColumnBlock column = this.list.Get(i);
                if (column.height > this.height)
                {
                    this.height = column.height;
                    this.index = i;
                }

                this.width += column._width();
            }
        }

        /// <summary>
        /// Deep copy made with each column's _clone(), so later spills into the live list leave the
        /// copy untouched.
        /// </summary>
        public List<ColumnBlock> copy(List<ColumnBlock> source)
        {
            List<ColumnBlock> result = new List<ColumnBlock>();
            foreach (ColumnBlock column in source)
            {
                result.Append(column._clone() as ColumnBlock);
            }

            return result;
        }

        /// <summary>
        /// Repeatedly spills items from the tallest column and restores a saved copy of the list
        /// when it stops.
        /// </summary>
        public void enlarge()
        {
            if (this.index == null)
            {
                return;
            }

            double previousHeight = this.height;
            double originalCount = this.list.Count;
            List<ColumnBlock> columns = this.list;
            // columns keeps pointing at the list being changed; snapshot holds the layout to fall
            // back to.
            List<ColumnBlock> snapshot = this.copy(columns);
            var grown = false;
            while (true)
            {
                // The last spill lowered the height, so the current layout becomes the new
                // fallback.
                if (this.height < previousHeight)
                {
                    snapshot = this.copy(columns);
                }

                // A single-item column that is as tall as the strip cannot be split any further,
                // so the saved layout is restored and the method returns without recounting.
                for (var i = 0; i < columns.Count; i += 1)
                {
                    if (columns.Get(i).items.Count == 1 && columns.Get(i).height == this.height)
                    {
                        this.list = snapshot;
                        return;
                    }
                }

                previousHeight = this.height;
                // height is read again after spillOver and is not recomputed in this loop.
                double startIndex = this.index.Value;
                this.spillOver(startIndex, this.height);
                // Once a spill has lowered the height after adding columns, the loop ends as soon
                // as the list holds two or more columns beyond the original count.
                if (grown && this.list.Count > originalCount + 1)
                {
                    break;
                }

                if (grown == false)
                {
                    if (this.list.Count > originalCount)
                    {
                        if (this.height < previousHeight)
                        {
                            grown = true;
                        }
                    }
                }
            }

            // The fallback replaces the mutated list, and the totals and index are recomputed to
            // match it.
            this.list = snapshot;
            this.onColumChange();
        }

        /// <summary>
        /// Moves the last item of a column at or above maxHeight to the front of the next column,
        /// then checks that column in turn.
        /// </summary>
        private void spillOver(double columnIndex, double maxHeight)
        {
            List<ColumnBlock> columns = this.list;
            if (columns.Get(columnIndex).height < maxHeight)
            {
                return;
            }

            // A next column is appended at the end of the list, or put into an empty slot.
            if (columns.Count == columnIndex + 1)
            {
                columns.Append(new ColumnBlock(this));
            }
            else if (columns.Get(columnIndex + 1) != null == false)
            {
                columns.Set(columnIndex + 1, new ColumnBlock(this));
            }

            ColumnBlock current = columns.Get(columnIndex);
            ColumnBlock next = columns.Get(columnIndex + 1);
            LegendItem2 item = current.pop();
            next.insert(item);
            // Recursion stops at the first column whose height is below maxHeight.
            this.spillOver(columnIndex + 1, maxHeight);
        }
    }
}
