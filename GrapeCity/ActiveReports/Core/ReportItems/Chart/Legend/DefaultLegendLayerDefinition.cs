/*
 * Default legend layer definition: the constructor pairs a FrontLegendLayerViewBuilder with a
 * BackLegendLayerViewBuilder, and _getLegendViewBuilder returns a new DefaultLegendViewBuilder on
 * each call.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DefaultLegendLayerDefinition : ILegendLayerDefinition
	{
		private ILegendLayerViewBuilder frontBuilder;

		private ILegendLayerViewBuilder backBuilder;

		public ILegendLayerViewBuilder _frontLegendLayerViewBuilder
		{
			get
			{
				return this.frontBuilder;
			}
			private set
			{
				this.frontBuilder = value;
			}
		}

		public ILegendLayerViewBuilder _backLegendLayerViewBuilder
		{
			get
			{
				return this.backBuilder;
			}
			private set
			{
				this.backBuilder = value;
			}
		}

		public DefaultLegendLayerDefinition()
		{
			this._frontLegendLayerViewBuilder = new FrontLegendLayerViewBuilder();
			this._backLegendLayerViewBuilder = new BackLegendLayerViewBuilder();
		}

		/// <summary>
		/// Virtual so a subclass can supply a different legend view builder; no instance is cached
		/// here.
		/// </summary>
		public virtual ILegendViewBuilder _getLegendViewBuilder()
		{
			return new DefaultLegendViewBuilder();
		}
	}
}
