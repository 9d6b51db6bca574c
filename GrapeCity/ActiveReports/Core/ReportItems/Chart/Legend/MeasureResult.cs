/*
 * Holds one measured size, stored as a clone of the constructor argument; the private setter stops
 * Size being reassigned after construction.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MeasureResult : IMeasureResult
    {
        private ISize size;

        public MeasureResult(ISize value)
        {
            this.Size = value.clone();
        }

        // size
        public ISize Size
        {
            get
            {
                return this.size;
            }

            private set
            {
                this.size = value;
            }
        }
    }
}
