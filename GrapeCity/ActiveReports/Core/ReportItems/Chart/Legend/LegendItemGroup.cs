/*
 * Holds one column of legend rows and tracks its total height, its largest row width and the
 * position of the first row of that width. Push updates these as rows are added, and onRowChange
 * recomputes them by a rescan. enlarge calls enlargeTry repeatedly to move items out of the widest
 * row into the rows after it. It keeps deep copies of the rows as snapshots and installs the kept
 * copy at the end.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// 网格布局单元格分割结果类
    /// </summary>
    internal class LegendItemGroup
    {
        public bool symbolContained { get; private set; }

        public GrapeCity.DataVisualization.Options.Position titlePosition { get; private set; }

        public List<LegendRow> Items { get; set; } = new List<LegendRow>();

        public double width { get; set; }

        public double height { get; set; }

        /// <summary>
        /// Position of the first row with the greatest width; it stays null until a row wider than
        /// zero is seen, and enlarge does nothing while it is null.
        /// </summary>
        public double? index { get; set; }

        public LegendItemGroup(bool symbolContained, GrapeCity.DataVisualization.Options.Position titlePosition) 
        {
            this.symbolContained = symbolContained;
            this.titlePosition = titlePosition;
        }

        /// <summary>
        /// Because the comparison is strict, only a row wider than every earlier one moves index,
        /// which is read as Items.Count before Append is called.
        /// </summary>
        public void Push(LegendRow cell)
        {
            this.height += cell._height();
            if (cell.width > this.width)
            {
                this.width = cell.width;
                this.index = Items.Count;
            }
            Items.Append(cell);
        }

        /// <summary>
        /// For widths 40, 70, 70 and heights of 10 each, this yields width 70, index 1 and height
        /// 30; index is not cleared first, so it keeps its old value when all rows have zero width.
        /// </summary>
        public void onRowChange()
        {
            double i = 0;
            this.height = 0;
            this.width = 0;
            while (i < Items.Count)
            {
                LegendRow cell = Items.Get(i);
                if (cell.width > this.width)
                {
                    this.width = cell.width;
                    this.index = i;
                }
                this.height += cell._height();
                i++;
            }
        }

        public List<LegendRow> Copy(List<LegendRow> list)
        {
            List<LegendRow> newList = new List<LegendRow>();
            foreach (var item in list)
            {
                newList.Append(item._clone() as LegendRow);
            }
            return newList;
        }

        /// <summary>
        /// list aliases Items, so enlargeTry edits the live rows while currentList holds the kept
        /// copy, which is refreshed only when width has dropped since the last pass.
        /// </summary>
        public void enlarge()
        {
            if (this.index == null)
            {
                return;
            }
            var lastWidth = this.width;

            List<LegendRow> list = this.Items;
            var length = this.Items.Count;
            List<LegendRow> currentList = this.Copy(list);
            bool up = false;
            while (true)
            {
                if (this.width < lastWidth)
                {
                    currentList = this.Copy(list);
                }
                for (double indexCell = 0; indexCell < list.Count; indexCell++)
                {
                    var cell = list.Get(indexCell);
                    // A single-item row as wide as the group cannot be split, so the kept snapshot
                    // is installed and the method returns without a rescan.
                    if (cell.items.Count == 1 && cell.width == this.width)
                    {
                        this.Items = currentList;
                        return;
                    }
                }
                lastWidth = this.width;

                double result = this.index ?? default(double);
                this.enlargeTry(result, this.width);

                // Once up is set, the loop ends only through the return above; otherwise it breaks
                // when more than one row has been added beyond the starting count.
                if (up || list.Count <= length + 1)
                {
                    if (!up)
                    {
                        if (list.Count > length)
                        {
                            if (this.width < lastWidth)
                            {
                                up = true;
                            }
                        }
                    }
                }
                else
                {
                    break;
                }
            }
            // The break path rescans the installed snapshot so that width, height and index
            // describe the rows now in Items.
            this.Items = currentList;
            this.onRowChange();
        }

        /// <summary>
        /// Acts only when row ci is at least mw wide: it creates row ci+1 if that row is past the
        /// end or null, and recurses so that row also sheds an item if it reaches mw. It then moves
        /// the item cell.pop returns into row ci+1.
        /// </summary>
        private void enlargeTry(double ci, double mw)
        {
            List<LegendRow> list = this.Items;
            if (list.Get(ci).width < mw)
            {
                return;
            }

            if (list.Count == ci + 1)
            {
                list.Append(new LegendRow(this));
            }
            else if ((list.Get(ci + 1) == null))
            {
                list.Set(ci + 1, new LegendRow(this));
            }
            LegendRow cell = list.Get(ci);
            while (true)
            {
                this.enlargeTry(ci + 1, mw);
                LegendRow merge = list.Get(ci + 1);
                LegendItem2 move = cell.pop();

                merge.insert(move);
                break;
            }
        }
    }
}
