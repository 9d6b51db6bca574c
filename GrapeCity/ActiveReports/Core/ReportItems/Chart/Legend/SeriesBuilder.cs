/*
 * Turns a parsed command list into filters and runs them as a pipeline over the input list.
 * ConvertItems maps each command by the interface it implements to one of three abstract factory
 * methods, so a subclass decides which filter classes are used. _build rebuilds the filters on
 * every call from the same stored commands and feeds each filter's output into the next, in
 * command order. The command list is kept by reference, so changes made to it later show up in the
 * next build.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class SeriesBuilder<T>
  {
    private readonly List<IChartItem3> _commands;

    public SeriesBuilder(List<IChartItem3> commands)
    {
      _commands = commands;
    }

    /// <summary>
    /// With no commands the same input list comes back untouched; for commands [point 2,
    /// condition], the point filter runs first and the condition filter only sees its result.
    /// </summary>
    public List<T> _build( List<T> inputs )
    {
      List<IFilterable<T>> filters = ConvertItems( _commands );
      List<T> outs = inputs;

      foreach ( IFilterable<T> filter in filters )
      {
        // A null result from a filter ends the chain, and _build then returns null.
        if (outs == null)
          break;
        outs = filter._filter( outs );
      }

      return outs;
    }

    /// <summary>
    /// Commands implementing none of the three interfaces are silently skipped; the index check
    /// comes first, so a command implementing several interfaces becomes a point filter.
    /// </summary>
    protected List<IFilterable<T>> ConvertItems( List<IChartItem3> commands )
    {
      IIndexExpression command_range;

      List<IFilterable<T>> filters = new List<IFilterable<T>>();
      foreach (IChartItem3 command in commands)
      {
        if (command is IIndexExpression)
        {
          command_range = (IIndexExpression)(command);
          filters.Add(CreatePoint( command_range._index ));
        }
        else if (command is IRangeExpression)
        {
          IRangeExpression command_section = (IRangeExpression)(command);
          filters.Add(CreateRange( command_section._start, command_section.End, command_section.Step ));
        }
        else if (command is IConditionExpression)
        {
          IConditionExpression command_filter = (IConditionExpression)(command);
          filters.Add(CreateFilter( command_filter._condition ));
        }
      }
      
      return filters;
    }

    protected abstract OffsetListFilter<T> CreatePoint(double index);
    protected abstract RangeListFilter<T> CreateRange(double? start, double? end = null, double? step = null);
    protected abstract DataFilter2<T> CreateFilter(string condition);
  }
}
