/*
 * Walks the gaps around a row or column of legend items. Position zero gives the first item's
 * leading margin, and the position equal to margins.Count gives the last item's trailing margin.
 * Each position in between combines the previous item's trailing margin with the current item's
 * leading one. Next moves forward, Previous moves back, and SaveCursor and RestoreCursor bookmark
 * a position.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Margin item iterator.
    /// </summary>
    internal class LegendCursor
    {
        /// <summary>
        /// When true, Top and bottom margins are used; when false, Left and right.
        /// </summary>
        private readonly bool vertical;
        private readonly List<MarginOption> margins;
        private double position;
        private double savedPosition;
        public LegendCursor(List<MarginOption> margins, bool vertical)
        {
            position = EmbeddedArrays.GetDouble(0);
            this.vertical = vertical;
            savedPosition = EmbeddedArrays.GetDouble(0);
            this.margins = margins;
        }
        public void SaveCursor()
        {
            savedPosition = position;
        }
        public void RestoreCursor()
        {
            position = savedPosition;
        }
        public void ResetCursor()
        {
            position = EmbeddedArrays.GetDouble(0);
        }
        /// <summary>
        /// Returns the current item margin, returns null when iteration is completed.
        /// </summary>
        /// <returns>
        /// Returns the margin or null.
        /// </returns>
        public double? Next()
        {
            var current = position;
            if (current > (double)margins.Count)
                return null;
            position += EmbeddedArrays.GetDouble(1);
            return GetMargin(current);
        }
        public double? Previous()
        {
            var current = position;
            if (current != (double)EmbeddedArrays.GetDouble(0))
            {
                position -= EmbeddedArrays.GetDouble(1);
                return GetMargin(current - EmbeddedArrays.GetDouble(1));
            }
            return null;
        }
        public double Consume()
        {
            var total = default(double);
            SaveCursor();
            ResetCursor();
            total = EmbeddedArrays.GetDouble(0);
            while (true)
            {
                if (Next() is double margin)
                    total += margin;
                else
                    break;
            }
            RestoreCursor();
            return total;
        }
        private double GetMargin(double index)
        {
            if (index == (double)EmbeddedArrays.GetDouble(0))
            {
                return GetLeadingMargin(index);
            }
            if (index == margins.Count)
            {
                return GetTrailingMargin(index - EmbeddedArrays.GetDouble(1));
            }
            return MathHelper.huv(GetTrailingMargin(index - EmbeddedArrays.GetDouble(1)), GetLeadingMargin(index));
        }
        private double GetLeadingMargin(double index) => vertical ? ArrayExtensions.Get(margins, index).Top : ArrayExtensions.Get(margins, index).Left;
        private double GetTrailingMargin(double index) => vertical ? ArrayExtensions.Get(margins, index).bottom : ArrayExtensions.Get(margins, index).right;
    }
}
