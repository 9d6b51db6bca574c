/*
 * Supplies corner points for adorners of any boundable item through one shared builder instance.
 * _getDefaultBuilderCallback creates that instance on its first call, and the Synchronized
 * attribute makes every call take a lock, so concurrent first calls still create only one builder.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultAdornerBuilder : AdornerBuilder, IAdornerLocationBuilder<IBoundable>
    {
        private static AdornerBuilder defaultBuilder;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static AdornerBuilder _getDefaultBuilderCallback()
        {
            if (defaultBuilder == null)
            {
                defaultBuilder = new DefaultAdornerBuilder();
            }

            return defaultBuilder;
        }

        // build locations the adorner
        public List<IPoint2> _buildAdornerLocations(IBoundable item)
        {
            List<IPoint2> locations = new List<IPoint2>();

            IRectangle rectangle = item._getRectangle();
            // A null rectangle, or the read-only placeholder that BoundedChartItem holds before
            // _setRectangle is called, yields an empty list.
            if (rectangle != null && !ReferenceEquals(rectangle, RectangleValue.ReadOnlyRect))
            {
                IRectangle bounds = rectangle.clone();
                // A non-positive width or height is replaced with a constant from EmbeddedArrays
                // on the clone, leaving the item's own rectangle untouched.
                if (bounds.width <= EmbeddedArrays.GetDouble(0)) { bounds.width = EmbeddedArrays.GetDouble(24); }

                if (bounds.height <= EmbeddedArrays.GetDouble(0)) { bounds.height = EmbeddedArrays.GetDouble(24); }

                // Points are appended in the order top-left, top-right, bottom-right, bottom-left,
                // so callers can index the corners by that position.
                ArrayExtensions.Append(locations, new IPoint2[] { GeometryFactory.buildPoint(bounds.left, bounds.top) });

                ArrayExtensions.Append(locations, new IPoint2[] { GeometryFactory.buildPoint(bounds.right, bounds.top) });

                ArrayExtensions.Append(locations, new IPoint2[] { GeometryFactory.buildPoint(bounds.right, bounds.bottom) });

                ArrayExtensions.Append(locations, new IPoint2[] { GeometryFactory.buildPoint(bounds.left, bounds.bottom) });
            }

            return locations;
        }
    }
}
