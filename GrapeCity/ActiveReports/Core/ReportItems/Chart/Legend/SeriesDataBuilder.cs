/*
 * Parses a command string into a list of index, range and condition commands, or returns null when
 * any part of the text fails to fit. Quoted strings are first swapped for numbered "${n}"
 * placeholders held in a ReplaceState, so their contents cannot disturb the later patterns, and
 * they are restored inside each item after it is split off. The text is then cut into items by one
 * pattern, and every item is classified by three tests in a fixed order. Matches must cover the
 * text end to end with no gaps, or the whole parse is rejected.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using nullable_double = System.Nullable<double>;

  internal class SeriesDataBuilder : IRuleBuilder
  {
    /// <summary>
    /// Shared instance; each _build call makes its own ReplaceState, so no parse state is kept
    /// between calls.
    /// </summary>
    public static readonly SeriesDataBuilder _defaultBuilder =
      new SeriesDataBuilder();

    public List<IChartItem3> _build( string text )
    {
      // A null input gives null, the same result as text that fails to parse.
      if (null == text)
        return null;

      var state = new ReplaceState();
      state.Values = new List<string>();

      // Matches double-quoted runs that may contain escaped quotes but no newline; each run is
      // replaced via ReplaceMatch, which stores its value and returns a placeholder.
      text = StringUtil.replace(text,
        new JsRegExp("\"((\\\\\")|[^\"\\n])*\"", ResourceStrings.LookupString("", 58459)),
        new Func<string, string, string, string>(state.ReplaceMatch));

      text = StringUtil.replace(text,
        new JsRegExp(ResourceStrings.LookupString("", 61064), ResourceStrings.LookupString("", 58459)), "");

      // Rejects the whole text up front when it fails this pattern, before any command is built.
      if (!new JsRegExp(ResourceStrings.LookupString("", 57458), "").Test(text)
      )
        return null;

      var commands = new List<IChartItem3>();

      var patternItem = new JsRegExp(ResourceStrings.LookupString("", 62313), ResourceStrings.LookupString("", 58459));

      // Counts the characters consumed so far and must always equal the index where the next item
      // is expected to start.
      var difference = 0;

      MatchResult m;
      while ((m = patternItem.Exec(text)) != null)
      {
        // A gap or skipped text between matches rejects the parse: with items of length 4 and 6,
        // the second must sit at index 4, or null is returned.
        if (m.index != difference)
          return null;

        var item = ArrayExtensions.Get<string>((List<string>)m, 1);
        // The placeholder-restoring delegate is made once and reused for every later item.
        if (state.Replacer == null)
          state.Replacer = new Func<string, string, string>(state.LookupValue);
        item = StringUtil.replace(item,
          new JsRegExp(ResourceStrings.LookupString("", 63662), ResourceStrings.LookupString("", 58459)),
          state.Replacer);

        if (isRange_v1(item))
        {
          MatchResult range_v1_m = new JsRegExp(ResourceStrings.LookupString("", 61717), "").Exec(item);
          if (range_v1_m != null)
          {
            // An empty or missing capture adds no command, yet the item still counts toward the
            // consumed length.
            if (ArrayExtensions.Get<string>((List<string>)range_v1_m, 1) != null)
            {
              if (ArrayExtensions.Get<string>((List<string>)range_v1_m, 1) != "")
                commands.Add(new IndexedPoint(NumberUtil.parseFloat(ArrayExtensions.Get<string>((List<string>)range_v1_m, 1))));
            }
          }
        }
        else if (isRange_v2(item))
        {
          MatchResult range_v2_m = new JsRegExp(ResourceStrings.LookupString("", 63128), "").Exec(item);
          if (range_v2_m != null)
          {
            nullable_double start = null;
            nullable_double end = null;
            nullable_double step = null;
            if (ArrayExtensions.Get<string>((List<string>)range_v2_m, 1) != null)
            {
              if (ArrayExtensions.Get<string>((List<string>)range_v2_m, 1) != "")
                start = NumberUtil.parseFloat(ArrayExtensions.Get<string>((List<string>)range_v2_m, 1));
            }
            if (ArrayExtensions.Get<string>((List<string>)range_v2_m, 2) != null)
            {
              if (ArrayExtensions.Get<string>((List<string>)range_v2_m, 2) != "")
                end = NumberUtil.parseFloat(ArrayExtensions.Get<string>((List<string>)range_v2_m, 2));
            }
            // Start, end and step come from groups 1, 2 and 14 of the range pattern; any of them
            // left null stays null in the RangeItem.
            if (ArrayExtensions.Get<string>((List<string>)range_v2_m, 14) != null)
            {
              if (ArrayExtensions.Get<string>((List<string>)range_v2_m, 14) != "")
                step = NumberUtil.parseFloat(ArrayExtensions.Get<string>((List<string>)range_v2_m, 14));
            }
            commands.Add( new RangeItem(start, end, step ));
          }
        }
        else if (isAssociative_expr(item))
        {
          MatchResult assoc_expr_m = new JsRegExp(ResourceStrings.LookupString("", 62662), "").Exec(item);
          if (assoc_expr_m != null)
          {
            var condition = ArrayExtensions.Get<string>((List<string>)assoc_expr_m, 1);
            if (condition != null)
              if (condition != "")
              {
                commands.Add( new ConditionNode(condition) );
              }
          }
        }
        else
        {
          // An item that passes none of the three tests rejects the entire text.
          return null;
        }
        // Uses the full match length, not just the captured item, so separators matched with it
        // are counted too.
        difference += ArrayExtensions.Get<string>((List<string>)m, 0).Length;
      }

      // Ensures the matches reached the end of the text; trailing unmatched characters give null.
      if (difference != text.Length)
        return null;

      return commands;
    }

    private bool isRange_v1(string item)
    {
      if (null != item)
        if (item != "")
          return new JsRegExp(ResourceStrings.LookupString("", 58827), "").Test(item);
      return false;
    }

    private bool isRange_v2(string item)
    {
      if (null != item)
        if (item != "")
          return new JsRegExp(ResourceStrings.LookupString("", 60189), "").Test(item);
      return false;
    }

    private bool isAssociative_expr(string item)
    {
      if (null != item)
        if (item != "")
          return new JsRegExp(ResourceStrings.LookupString("", 60500), "").Test(item);
      return false;
    }

    private sealed class ReplaceState
    {
      public List<string> Values;
      public Func<string, string, string> Replacer;

      internal string ReplaceMatch(string match, string capture, string tail)
      {
        // A non-empty capture is stored as is, and its index in Values becomes the placeholder
        // number, so the first string becomes "${0}" and the second "${1}".
        if (null != capture)
          if (capture != "")
          {
            var length = Values.Count;
            Values.Add(capture);
            return "${" + (length).ToString() + "}";
          }

        // With an empty capture, a fixed resource prefix joined with tail is stored instead, still
        // under a fresh index.
        var index = Values.Count;
        Values.Add(ResourceStrings.LookupString("", 58728) + tail);
        return "${" + (index).ToString() + "}";
      }

      /// <summary>
      /// Parses the placeholder number and returns the stored value at that index in Values.
      /// </summary>
      internal string LookupValue(string match, string index)
      {
        return ArrayExtensions.Get<string>(Values, NumberUtil.parseFloat(index));
      }
    }
  }
}
