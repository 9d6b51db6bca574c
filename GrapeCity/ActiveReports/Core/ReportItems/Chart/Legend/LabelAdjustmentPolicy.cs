/*
 * Shared policy that moves a label back inside an area by translating it along each side of the
 * area it crosses.
 */
using System.Runtime.CompilerServices;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class LabelAdjustmentPolicy : LabelAdjusterBase {
        private static LabelAdjustmentPolicy defaultPolicy;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static LabelAdjustmentPolicy _defaultLabelAdjustmentPolicy() { return defaultPolicy = defaultPolicy ?? new LabelAdjustmentPolicy(); }
        public void adjustLabel(ITranslatableLabelView label, IRectangle labelBounds, IRectangle area)
        {
            // Sides are checked left, top, right, bottom against the passed bounds; e.g. label
            // left 5 with area left 10 moves the label 5 to the right.
            if (labelBounds.left < area.left)
                label._translate(area.left - labelBounds.left, 0);
            if (labelBounds.top < area.top)
                label._translate(0, area.top - labelBounds.top);
            if (labelBounds.right > area.right)
                label._translate(area.right - labelBounds.right, 0);
            if (labelBounds.bottom > area.bottom)
                label._translate(0, area.bottom - labelBounds.bottom);
        }
    }
}
