/*
 * Keeps an ordered list of drawables that are drawn and hit-tested from first to last, with a
 * cut-off item ending both passes. Push and _unshift add at the end or the start, and Pop and
 * _shift remove from either end. Null drawables are never stored, so each stored item can be drawn
 * and queried without a null check.
 */
using System;
using System.Linq;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DrawableCollection : IDrawableCollection, IInterfaceQueryable
    {
        private readonly List<IDrawable> items;

        public DrawableCollection(params IDrawable[] drawables)
        {
            items = new List<IDrawable>();
            if (drawables != null)
            {
                foreach (IDrawable drawable in drawables)
                {
                    Push(drawable);
                }
            }
        }
        
        public void Push(IDrawable drawable)
        {
            // Nulls are dropped without notice, so the count can be lower than the number of Push
            // calls.
            if (drawable != null)
            {
                ArrayExtensions.Append(items, new IDrawable[] { drawable });
            }
        }
        
        public void _unshift(IDrawable drawable)
        {
            if (drawable != null)
            {
                ArrayExtensions.unshift(items, new IDrawable[] { drawable });
            }
        }
        
        /// <summary>
        /// Returns null on an empty list rather than throwing; Pop does the same.
        /// </summary>
        public IDrawable _shift()
        {
            if (items.Count > 0)
            {
                return ArrayExtensions.shift(items);
            }
        
            return null;
        }
        
        public IDrawable Pop()
        {
            if (items.Count > 0)
            {
                return ArrayExtensions.RemoveLast(items);
            }
        
            return null;
        }
        
        /// <summary>
        /// Removes only the first entry that is the same reference, and does nothing when none
        /// matches.
        /// </summary>
        public void _delete(IDrawable drawable)
        {
            int index = 0;
        
            while((index < items.Count))
            {
                if ((ArrayExtensions.Get(items, index) == drawable))
                {
                    ArrayExtensions.splice(items, index, 1, Array.Empty<IDrawable>());
                    return;
                }
        
                index = index + 1;
            }
        }
        
        public double _indexOf(IDrawable drawable)
        {
            return ArrayExtensions.indexOf(items, drawable);
        }
        
        /// <summary>
        /// cutOff is read before drawing, and the loop stops right after a cut-off item is drawn;
        /// items A, B (cut-off) and C draw A and B only.
        /// </summary>
        public void _flush(IChartRenderer renderer, IRenderContext context)
        {
            foreach (IDrawable item in items)
            {
                bool cutOff = item._cutOff();
                item.Draw(renderer, context);
                if (cutOff)
                {
                    return;
                }
            }
        }
        
        /// <summary>
        /// Works like _flush: items after a cut-off item are not tested, and a cut-off item's own
        /// hit decides the answer; if A misses, B (cut-off) misses and C would hit, the result is
        /// false.
        /// </summary>
        public bool contains(IPoint2 point)
        {
            foreach (IDrawable item in items)
            {
                bool cutOff = item._cutOff();
                bool hit = item._contains(point.x, point.y);
                if (cutOff)
                {
                    return hit;
                }
        
                if (hit)
                {
                    return true;
                }
            }
        
            return false;
        }
        
        /// <summary>
        /// Returns a new list of the matching items in their stored order.
        /// </summary>
        public List<IDrawable> _filter(DrawablePredicate predicate)
        {
            return ArrayExtensions.filter(items, (IDrawable item) => predicate(item));
        }
        
        public IInterfaceQueryable queryInterface(string name)
        {
            return null;
        }
    }
}
