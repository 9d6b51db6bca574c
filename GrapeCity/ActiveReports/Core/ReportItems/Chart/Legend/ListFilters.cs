/*
 * Two list filters select items by position, with negative positions counted back from the end of
 * the list. OffsetListFilter returns a one-item list or null, and RangeListFilter returns the
 * items from a start index up to an end index by a step. Both return null for a null list.
 */
using System;
using System.Linq;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OffsetListFilter<T0> : IFilterable<T0>
    {
        protected readonly double offset;

        public OffsetListFilter(double offset) : base()
        {
            this.offset = offset;
        }
        
        public List<T0> _filter(List<T0> list)
        {
            if (list != null)
            {
                // A negative offset is added to the count, so -1 on five items points to index 4;
                // a non-negative offset is passed through huy together with the last index.
                int index = offset < 0 ? (int)MathHelper.huv(0, offset + list.Count) : (int)MathHelper.huy(list.Count - 1, offset);
                List<T0> result = null;
                // An index outside the list gives null rather than an empty list.
                if (index < list.Count && index >= 0)
                {
                    result = new List<T0>();
                    ArrayExtensions.Append(result, new T0[] { ArrayExtensions.Get(list, index) });
                }
                return result;
            }
            return null;
        }
    }

    internal class RangeListFilter<T0> : IFilterable<T0>
    {
        protected readonly double? start;
        protected readonly double? end;
        protected readonly double? step;

        public RangeListFilter(double? start, double? end, double? step) : base()
        {
            this.start = start;
            this.end = end;
            this.step = step;
        }
        
        public List<T0> _filter(List<T0> list)
        {
            if(list==null)
            {
                return null;
            }
            double count = list.Count;
            // A null or NaN start means 0, a null, zero or NaN end means the whole count, and a
            // null, zero or NaN step means 1.
            double from = start.HasValue && !NumberUtil.isNaN(start) ? start.Value : 0;
            double to = end.HasValue && end != 0 && !NumberUtil.isNaN(end) ? end.Value : list.Count;
            double increment = step.HasValue && step != 0 && !NumberUtil.isNaN(step) ? step.Value : 1;
            // Negative bounds count back from the end, so a start of -2 on five items becomes 3.
            from = from < 0 ? MathHelper.huv(0, from + count) : MathHelper.huy(count, from);
            to = to < 0 ? MathHelper.huv(0, to + count) : MathHelper.huy(count, to);
            List<T0> result = new List<T0>();
            // The i >= 0 check ends the loop once a negative step would move below the first item.
            for (double i = from; i < to && i >= 0; i += increment)
            {
                ArrayExtensions.Append(result, new T0[] { ArrayExtensions.Get(list, i) });
            }
            return result;
        }
    }
}
