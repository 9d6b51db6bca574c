/*
 * Legend source over a values definition whose setup is delegated to a CartesianLegendInitializer
 * built from this source and its owner.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianLegendSource : DataPointLegendItem<ILegendValuesDefinition>
    {
        public CartesianLegendSource(ILegendValuesDefinition definition) : base(definition)
        {
        }

        protected override ILegendInitializer CreateInitializer()
        {
            return new CartesianLegendInitializer(this, owner);
        }
    }
}
