/*
 * Base for data labels bound to a point view. The label's id, parent, text colour and visibility
 * all come from that point.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
  using GrapeCity.ActiveReports.Core.ReportItems.Chart.Utility;
  using GrapeCity.DataVisualization.Chart;
  using GrapeCity.DataVisualization.Rendering;
  using GrapeCity.DataVisualization.Utilities;

  internal abstract class LabelBase<TContent> : amz<TContent>, anf, anb, ILabelView, IView, IInterfaceQueryable, IRotatableLabelView, ITextLabelView, IHitTestable, IChartElement3, IChartElement2, ITranslatableLabelView, IIdentifiableView where TContent : IJunctionSource
  {
    private string id;

    protected IPointView2 pointView;

    public string Id()
    {
      // The id is built once, on first request, from the point's id, an underscore and the kind
      // hash, and then cached. A later change to the point's id does not reach it.
      if (this.id == null)
      {
        this.id = this._pointView().Id() + "_" + this.GetKindHash();
      }

      return this.id;
    }

    protected string GetKindHash()
    {
      // The hash is taken from a fixed string, so every label of this kind gets the same value and
      // ids differ only by point id.
      return HashHelper._hashCode("DataLabel");
    }

    public IPointView2 _pointView()
    {
      return this.pointView;
    }

    public override IChartElement3 parent
    {
      get { return this.pointView; }
    }

    protected override IColor GetTextFormat()
    {
      return this.pointView._getPointColor();
    }

    public override bool _isVisible()
    {
      // A hidden point hides its label whatever the label's own visible flag says.
      if (!this._pointView()._isVisible())
      {
        return false;
      }

      return this._visible;
    }
  }
}
