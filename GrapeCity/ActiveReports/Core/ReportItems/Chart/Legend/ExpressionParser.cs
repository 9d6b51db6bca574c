/*
 * Recursive-descent parser that turns expression text into a syntax tree built with
 * ExpressionFactory. From loosest to tightest binding, the precedence levels run: conditional, ||,
 * &&, equality, relational, additive, multiplicative, unary prefix, index, member, parentheses,
 * and primary. Each method is entered with the reader positioned on its first token and returns
 * with the reader on the first token after what it parsed. Binary levels loop, so they group left
 * to right. Expect and ExpectKind only check the current token; the caller advances past it.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  class ExpressionParser : ITokenParser
  {
    /// <summary>
    /// The first token is loaded before parsing starts. After one full expression the reader must
    /// be at EOF, so trailing input such as "1 2" throws UnexpectedToken. Empty text returns a null
    /// tree, because ParsePrimary returns null at EOF.
    /// </summary>
    public ISyntaxNode _parse(string text)
    {
      ITokenReader reader = new ExpressionLexer(text);
      reader._nextToken();
      var result = ParseExpression(reader);
      Expect(reader, Token.EOF);
      return result;
    }
    private ISyntaxNode ParseExpression(ITokenReader reader)
    {
      return ParseConditional(reader);
    }
    private ISyntaxNode ParseConditional(ITokenReader reader)
    {
      // Both branches are parsed with ParseExpression, so a nested conditional in the false branch
      // groups to the right: a ? b : c ? d : e becomes a ? b : (c ? d : e). The condition is
      // wrapped with _isTrue before the node is built.
      ISyntaxNode whenTrue = default(ISyntaxNode), whenFalse = default(ISyntaxNode);
      var condition = ParseOrElse(reader);
      if (reader._token() == Token.Question)
      {
        reader._nextToken();
        // Expect leaves the colon as the current token, so the explicit _nextToken is needed to
        // skip it before the false branch is parsed.
        whenTrue = ParseExpression(reader); Expect(reader, Token.Colon); reader._nextToken(); whenFalse = ParseExpression(reader);
        condition = ExpressionFactory._condition(ExpressionFactory._isTrue(condition), whenTrue, whenFalse);
      }
      return condition;
    }
    private ISyntaxNode ParseOrElse(ITokenReader reader)
    {
      var left = ParseAndAlso(reader);
      // Repeated operators fold into the left operand: a || b || c becomes orElse(orElse(a, b),
      // c).
      while (reader._token() == Token.BarBar)
      {
        reader._nextToken();
        var right = ParseAndAlso(reader);
        left = ExpressionFactory._orElse(left, right);
      }
      return left;
    }
    private ISyntaxNode ParseAndAlso(ITokenReader reader)
    {
      var left = ParseEquality(reader);
      while (reader._token() == Token.AmpersandAmpersand)
      {
        reader._nextToken();
        var right = ParseEquality(reader);
        left = ExpressionFactory._andAlso(left, right);
      }
      return left;
    }
    private ISyntaxNode ParseEquality(ITokenReader reader)
    {
      var left = ParseRelational(reader);
      while (reader._token() == Token.EqualEqual || reader._token() == Token.ExclamationEqual)
      {
        // The operator is read before advancing, because after _nextToken the reader no longer
        // shows which of the two operators was matched.
        var op = reader._token(); reader._nextToken();
        var right = ParseRelational(reader);
        if (op == Token.EqualEqual)
        {
          left = ExpressionFactory._equal(left, right);
        }
        else
        {
          left = ExpressionFactory._notEqual(left, right);
        }
      }
      return left;
    }
    private ISyntaxNode ParseRelational(ITokenReader reader)
    {
      ISyntaxNode right = default(ISyntaxNode);
      var left = ParseAdditive(reader);
      // The switch cases mirror the loop condition, so every iteration builds a node. Chains group
      // left to right: 1 < 2 < 3 becomes lessThan(lessThan(1, 2), 3).
      while (reader._token() == Token.GreaterThan || reader._token() == Token.GreaterThanEqual || reader._token() == Token.LessThan || reader._token() == Token.LessThanEqual)
      {
        var op = reader._token();
        switch (op)
        {
          case var greater when greater == Token.GreaterThan:
            reader._nextToken();
            right = ParseAdditive(reader);
            left = ExpressionFactory._greaterThan(left, right);
            break;
          case var greaterEqual when greaterEqual == Token.GreaterThanEqual:
            reader._nextToken();
            right = ParseAdditive(reader);
            left = ExpressionFactory._greaterThanOrEqual(left, right);
            break;
          case var less when less == Token.LessThan:
            reader._nextToken();
            right = ParseAdditive(reader);
            left = ExpressionFactory._lessThan(left, right);
            break;
          case var lessEqual when lessEqual == Token.LessThanEqual:
            reader._nextToken();
            right = ParseAdditive(reader);
            left = ExpressionFactory._lessThanOrEqual(left, right);
            break;
        }
      }
      return left;
    }
    private ISyntaxNode ParseAdditive(ITokenReader reader)
    {
      var left = ParseMultiplicative(reader);
      // Left grouping decides the arithmetic: 1 - 2 - 3 becomes subtract(subtract(1, 2), 3), which
      // is -4 and not 2.
      while (reader._token() == Token.Plus || reader._token() == Token.Minus)
      {
        var op = reader._token(); reader._nextToken();
        var right = ParseMultiplicative(reader);
        if (op == Token.Plus)
        {
          left = ExpressionFactory.Add(left, right);
        }
        else
        {
          left = ExpressionFactory._subtract(left, right);
        }
      }
      return left;
    }
    private ISyntaxNode ParseMultiplicative(ITokenReader reader)
    {
      ISyntaxNode right = default(ISyntaxNode);
      var left = ParseUnary(reader);
      // This level sits below additive, so 1 + 2 * 3 parses as Add(1, multiply(2, 3)).
      while (reader._token() == Token.Asterisk || reader._token() == Token.Slash || reader._token() == Token.Percent)
      {
        var op = reader._token();
        switch (op)
        {
          case var asterisk when asterisk == Token.Asterisk:
            reader._nextToken();
            right = ParseUnary(reader);
            left = ExpressionFactory._multiply(left, right);
            break;
          case var slash when slash == Token.Slash:
            reader._nextToken();
            right = ParseUnary(reader);
            left = ExpressionFactory._divide(left, right);
            break;
          case var percent when percent == Token.Percent:
            reader._nextToken();
            right = ParseUnary(reader);
            left = ExpressionFactory._modulo(left, right);
            break;
        }
      }
      return left;
    }
    private ISyntaxNode ParseUnary(ITokenReader reader)
    {
      // Prefix operators recurse into ParseUnary, so they stack, as in - -x or !!x. They wrap the
      // whole postfix chain, so -@.a negates the value of @.a.
      if (reader._token() == Token.Minus)
      {
        reader._nextToken();
        return ExpressionFactory._negate(ParseUnary(reader));
      }
      else if (reader._token() == Token.Exclamation)
      {
        reader._nextToken();
        return ExpressionFactory.Not(ParseUnary(reader));
      }
      else if (reader._token() == Token.Plus)
      {
        reader._nextToken();
        return ExpressionFactory._unaryPlus(ParseUnary(reader));
      }
      return ParseElementAccess(reader);
    }
    private ISyntaxNode ParseElementAccess(ITokenReader reader)
    {
      ISyntaxNode argument = default(ISyntaxNode);
      // The member chain is parsed first and any brackets afterwards: @.a["b"] becomes
      // elementAccess(propertyAccess(@, "a"), "b"). The index can be any full expression,
      // including a conditional.
      var target = ParsePropertyAccess(reader);
      while (reader._token() == Token.OpenBracket)
      {
        reader._nextToken();
        argument = ParseExpression(reader);
        Expect(reader, Token.CloseBracket);
        reader._nextToken();
        target = ExpressionFactory._elementAccess(target, argument);
      }
      return target;
    }
    private ISyntaxNode ParsePropertyAccess(ITokenReader reader)
    {
      IToken nameToken = default(IToken);
      var target = ParseParentheses(reader);
      while (reader._token() == Token.Dot)
      {
        reader._nextToken();
        // Only an identifier token is accepted after a dot. Any other kind throws UnexpectedToken
        // with that kind as its argument.
        ExpectKind(reader, _TokenKind.Identifier);
        nameToken = reader._token(); reader._nextToken();
        target = ExpressionFactory._propertyAccess(target, nameToken._text);
      }
      return target;
    }
    private ISyntaxNode ParseParentheses(ITokenReader reader)
    {
      if (reader._token() == Token.OpenParen)
      {
        reader._nextToken();
        var inner = ParseExpression(reader);
        Expect(reader, Token.CloseParen);
        reader._nextToken();
        // The parentheses are kept as their own node, which the evaluator passes through
        // unchanged. Grouping therefore changes the shape of the tree without affecting the value.
        return ExpressionFactory._parens(inner);
      }
      return ParsePrimary(reader);
    }
    private ISyntaxNode ParsePrimary(ITokenReader reader)
    {
      // The keyword and '@' tokens are compared by instance identity, while strings, numbers and
      // identifiers are recognised by kind. Number text is converted with NumberUtil.parseFloat at
      // parse time, so the evaluator receives the converted value.
      var token = reader._token();
      if (token == Token.True)
      {
        reader._nextToken();
        return ExpressionFactory._literal(true);
      }
      else if (token == Token.False)
      {
        reader._nextToken();
        return ExpressionFactory._literal(false);
      }
      else if (token == Token.Null)
      {
        reader._nextToken();
        return ExpressionFactory._literal(null);
      }
      else if (token._kind == _TokenKind.String)
      {
        reader._nextToken();
        return ExpressionFactory._literal(token._text);
      }
      else if (token._kind == _TokenKind.Number)
      {
        reader._nextToken();
        return ExpressionFactory._literal(NumberUtil.parseFloat(token._text));
      }
      else if (token == Token.At)
      {
        reader._nextToken();
        return ExpressionFactory.At();
      }
      else if (token == Token.EOF)
      {
        // EOF is returned as null without being consumed, so a missing operand becomes a null
        // child rather than an error: "1 +" parses to an Add node whose right side is null.
        return null;
      }
      else if (token._kind == _TokenKind.Identifier)
      {
        reader._nextToken();
        return ExpressionFactory._ident(token._text);
      }
      // Any other token found where an operand should start throws UnknownToken.
      throw new ChartException2(ErrorCode.UnknownToken, Array.Empty<object>());
    }
    private void Expect(ITokenReader reader, IToken expected)
    {
      // The current token is compared by reference with the expected shared Token instance, and
      // the token that was actually found is reported in the error.
      if (reader._token() != expected)
      {
        throw new ChartErrorException(ErrorCode.UnexpectedToken, new object[] { reader._token() });
      }
    }
    private void ExpectKind(ITokenReader reader, _TokenKind expected)
    {
      if (reader._token()._kind != expected)
      {
        throw new ChartErrorException(ErrorCode.UnexpectedToken, new object[] { reader._token()._kind });
      }
    }
    /// <summary>
    /// The parser keeps no per-parse state of its own; each _parse call creates its own lexer, so
    /// this single instance is shared by all callers.
    /// </summary>
    public static readonly ExpressionParser _defaultParser = new ExpressionParser();
  }
}
