/*
 * Defines the "TextCategories" coordinate system by passing its layout and optional alignments to
 * the base class with that type name and the Cartesian view builder.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextCategoriesDefinition : ChartElementBase3
    {
        public const string _type = "TextCategories";

        public TextCategoriesDefinition(ICoordinateLayoutDefinition layout, HAlign? horizontalAlignment, VAlign? verticalAlignment) : base(layout, "TextCategories", horizontalAlignment, verticalAlignment, CartesianSystemViewBuilder._viewBuilder)
        {

        }
    }
}
