/*
 * Abstract base for a group of legend items that caches its own width and height. Subclasses add
 * and remove items through push, insert and pop, keep the cached sizes current, and can clone
 * themselves. Item margins are read from each item's view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal abstract class LayoutBlock
    {
        private System.Collections.Generic.List<LegendItem2> itemList;

        private double blockWidth;

        private double blockHeight;

        public abstract object _clone();
        
        public abstract LegendItem2 pop();
        
        public abstract void push(LegendItem2 a);
        
        public abstract void insert(LegendItem2 a);
       
        public System.Collections.Generic.List<LegendItem2> items
        { 
            get { return itemList; } 
            
            set { itemList = value; } 
        }
     
        public double width
        { 
            get { return blockWidth; } 
            
            set { blockWidth = value; } 
        }
      
        public double height
        { 
            get { return blockHeight; } 
            
            set { blockHeight = value; } 
        }
     
        /// <summary>
        /// Every block starts with an empty item list and both sizes set to the table's first
        /// double until a subclass computes real sizes.
        /// </summary>
        public LayoutBlock()
        {
            items = new System.Collections.Generic.List<LegendItem2>();
            width = EmbeddedArrays.GetDouble(0);
            height = EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// Returns the view's margin as it is; ColumnBlock treats a null result as no margin of the
        /// item's own and builds default padding instead.
        /// </summary>
        protected IBoundingBox GetItemMargin(LegendItem2 item)
        {
            return item.view._itemMargin();
        }
    }
}
