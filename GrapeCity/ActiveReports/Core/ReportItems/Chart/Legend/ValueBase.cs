namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Base class of the wrapped values.
  /// </summary>
  internal abstract class ValueBase : IStringifiable, IInterfaceQueryable
  {
    public abstract string _toString(string format, string culture);

    public virtual IInterfaceQueryable queryInterface(string name)
    {
      return null;
    }

    protected ValueBase()
    {
    }
  }
}
