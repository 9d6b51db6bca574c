using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// The default implementation of chart conditional formatting calculation context.
  /// </summary>
  internal class ExpressionEvaluator2 : IIdentityResolver
  {
    private readonly ICalculationEngine engine;
    private readonly System.Collections.Generic.List<string> expressions;
    private readonly BucketDictionary<string, IFormulaExpression> expressionCache;
    private readonly BucketDictionary<string, IValueAccessor<object>> identityCache;
    private IPointView2 currentTuple;

    /// <summary>
    /// Initializes a new instance of the <see cref="ExpressionEvaluator2"/> class.
    /// </summary>
    /// <param name="expression">
    /// The conditional formatting expression.
    /// </param>
    /// <param name="plugins">
    /// The plugin registry.
    /// </param>
    public ExpressionEvaluator2(string expression, PluginRegistry plugins = null)
    {
      var pluginList = new System.Collections.Generic.List<IPlugin>();
      engine = CalculationEngineRegistry._defaultBuildInCalculationEngineBuilders()._calculationEngine(ResourceStrings.LookupString("", 60504), this, pluginList, plugins);
      expressionCache = new BucketDictionary<string, IFormulaExpression>();
      identityCache = new BucketDictionary<string, IValueAccessor<object>>();
      expressions = ParseExpressions(expression);
    }

    /// <summary>
    /// gets the current tuple context.
    /// </summary>
    /// <returns>
    /// current tuple context.
    /// </returns>
    protected IPointView2 GetContext()
    {
      return currentTuple;
    }
    /// <summary>
    /// The identity expression cache collection.
    /// </summary>
    /// <param name="key">
    /// The expression text.
    /// </param>
    /// <returns>
    /// The data field runtime result expression.
    /// </returns>
    protected IValueAccessor<object> CreateIdentity(string key)
    {
      return new SlicedPathProvider(key);
    }
    /// <summary>
    /// The identity expression cache collection.
    /// </summary>
    /// <param name="key">
    /// The expression text.
    /// </param>
    /// <returns>
    /// The data field runtime result expression.
    /// </returns>
    protected IValueAccessor<object> GetCachedIdentity(string key)
    {
      var accessor = identityCache._get(key);
      if (!(accessor != null))
      {
        accessor = CreateIdentity(key);
        identityCache._set(key, accessor);
      }
      return accessor;
    }
    /// <summary>
    /// The identity expression cache collection.
    /// </summary>
    /// <param name="key">
    /// The expression text.
    /// </param>
    /// <returns>
    /// The data field ast expression.
    /// </returns>
    protected IFormulaExpression GetIdentityExpression(string key)
    {
      var formula = expressionCache._get(key);
      if (!(formula != null))
      {
        formula = new ExpressionBase(key);
        expressionCache._set(key, formula);
      }
      return formula;
    }
    /// <summary>
    /// calculates a identity expression.
    /// </summary>
    /// <param name="expression">
    /// The identity expression.
    /// </param>
    /// <returns>
    /// The value or <c>null</c>.
    /// </returns>
    protected object EvaluateExpression(IFormulaExpression expression)
    {
      return EvaluateIdentity(expression._expression);
    }

    /// <summary>
    /// evaluates the expression with given tuple.
    /// </summary>
    /// <param name="tuple">
    /// a named value tuple.
    /// </param>
    /// <returns>
    /// <c>true</c> if the expression is evaluated to be true; <c>false</c> otherwise.
    /// </returns>
    public bool evaluate(IPointView2 tuple)
    {
      if (engine == null)
        return EmbeddedArrays.GetInt(0) != 0;
      if (expressions == null)
        return EmbeddedArrays.GetInt(0) != 0;
      bool matched = EmbeddedArrays.GetInt(1) != 0;
      currentTuple = tuple;
      using (var enumerator = expressions.GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
          string expression = enumerator.Current;
          if ((!matched))
            break;
          if (getIdentityValue(expression) != null)
            continue;
          object result = engine.evaluate(ResourceStrings.LookupString("", 62914), expression);
          if ((result == null) || (!(bool)(result)))
            matched = EmbeddedArrays.GetInt(0) != 0;
        }
      }
      return matched;
    }
    private System.Collections.Generic.List<string> ParseExpressions(string expression)
    {
      var result = new System.Collections.Generic.List<string>();
      if (expression.Length == 0)
        return result;
      var trimmed = StringUtil.Trim(expression);
      if ((StringUtil.charAt(trimmed, EmbeddedArrays.GetDouble(0)) == ResourceStrings.LookupString("", 61873)) && (StringUtil.charAt(trimmed, trimmed.Length - EmbeddedArrays.GetInt(1)) == ResourceStrings.LookupString("", 58250)))
      {
        foreach (string part in StringUtil.split(ResourceStrings.LookupString("", 61993) + trimmed + ResourceStrings.LookupString("", 58369), ResourceStrings.LookupString("", 61474)))
        {
          var trimmedPart = StringUtil.Trim(part);
          if ((trimmedPart != null) && (trimmedPart != ""))
            ArrayExtensions.Append<string>(result, new string[] { part });
        }
        return result;
      }
      return null;
    }

    private object EvaluateIdentity(string key)
    {
      var tuple = GetContext();
      try
      {
        var accessor = GetCachedIdentity(key);
        var value = accessor._getValue(tuple.getItem1());
        if (value == null)
          value = accessor._getValue(tuple);
        return value;
      }
      catch
      {
      }
      return null;
    }

    /// <summary>
    /// Returns whether the expression is an identity expression.
    /// </summary>
    /// <param name="expression">
    /// expression text.
    /// </param>
    /// <returns>
    /// <c>true</c> if the expression is an identity expression; <c>false</c> otherwise.
    /// </returns>
    public bool isIdentityExpression(string expression)
    {
      return GetIdentityExpression(expression) != null;
    }
    /// <summary>
    /// Gets the value of the field with the given expression.
    /// </summary>
    /// <param name="expression">
    /// expression text.
    /// </param>
    /// <returns>
    /// the value of the field with the given expression.
    /// </returns>
    public object getIdentityValue(string expression)
    {
      var formula = GetIdentityExpression(expression);
      if (formula != null)
      {
        var value = EvaluateExpression(formula);
        {
          return value;
        }
      }
      else
        return null;
    }
  }
}
