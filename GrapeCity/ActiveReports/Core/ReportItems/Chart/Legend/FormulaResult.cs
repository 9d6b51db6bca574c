/*
 * Holds one point's variability band: a plus amount and a minus amount, each set to an embedded
 * fallback constant when null or NaN, and an optional join value. The calculators create results
 * through From, which returns null for a NaN join, or through _illegal for points with no usable
 * data.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class FormulaResult : IVariabilityResult
  {
    private double plusAmount;
    private double minusAmount;
    private double? joinAmount;

    public static IVariabilityResult From(double? plus, double? minus, double opppo)
    {
      // The NaN check is done here because the constructor stores join directly, without the
      // JoinValue setter's filtering.
      return double.IsNaN(opppo) ? (IVariabilityResult) null : (IVariabilityResult) new FormulaResult(plus, minus, new double?(opppo));
    }

    public static IVariabilityResult _illegal()
    {
      return (IVariabilityResult) new FormulaResult(new double?(EmbeddedArrays.GetDouble(2)), new double?(EmbeddedArrays.GetDouble(2)), new double?());
    }

    public double PlusValue => this.plusAmount;

    public void setPlus(double? plus)
    {
      if (plus.HasValue && !double.IsNaN(plus.Value))
        this.plusAmount = (double) plus.Value;
      else
        this.plusAmount = EmbeddedArrays.GetDouble(2);
    }

    public double minus => this.minusAmount;

    public void setMinus(double? minus)
    {
      if (minus.HasValue && !double.IsNaN(minus.Value))
        this.minusAmount = (double) minus.Value;
      else
        this.minusAmount = EmbeddedArrays.GetDouble(2);
    }

    public double? JoinValue
    {
      get => this.joinAmount;
      set
      {
        // A null or NaN value leaves the earlier join in place instead of clearing it.
        if (!value.HasValue || double.IsNaN(value.Value))
          return;
        this.joinAmount = value;
      }
    }

    protected FormulaResult(double? plus, double? minus, double? join)
    {
      this.setPlus(plus);
      this.setMinus(minus);
      this.joinAmount = join;
    }
  }
}
