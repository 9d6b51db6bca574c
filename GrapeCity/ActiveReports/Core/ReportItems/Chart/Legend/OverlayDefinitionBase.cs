/*
 * Base for overlay definitions that keep the owning plot definition as their layout, together with
 * a typed option and a display setting. The chart config and the plot definition are read back
 * from that layout, and subclasses build the overlay view from a plot view.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class OverlayDefinitionBase<TOption> : ChartElementBase<IPlotDefinition>, IPluginHost, IPluginObjectProvider, IOverlayDefinition, IAxisSource, IPlotDefinitionProvider, IDataSource<TOption> where TOption : IStyled
	{
		private readonly OverlayDisplay display;
		#region Protected Fields

		protected readonly TOption option;

		#endregion

		#region Public Members

		public abstract IOverlayItemView _buildOverlayView(IPlotView plotView);

		#endregion

		public OverlayDefinitionBase(IPlotDefinition plotDefinition, TOption option, OverlayDisplay display)
			: base(plotDefinition)
		{
			this.option = option;
			this.display = display;
		}

		/// <summary>
		/// Gets the option of the overlay.
		/// </summary>
		public TOption _getOption()
		{
			return this.option;
		}

		/// <summary>
		///  Gets the option of the overlay.
		/// </summary>
		public IStyled _getOverlayOption()
		{
			// The cast cannot fail for a non-null option because TOption is constrained to
			// IStyled.
			return (IStyled)this.option;
		}

		public OverlayDisplay _getDisplay()
		{
			return this.display;
		}

		public IChartConfig _getDvConfigOption()
		{
			return this.layout._getDvConfigOption();
		}

		public IPlotDefinition _getPlotDefinition()
		{
			return this.layout;
		}
	}
}
