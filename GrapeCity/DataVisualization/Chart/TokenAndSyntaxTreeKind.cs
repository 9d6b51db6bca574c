/*
 * Token kinds and syntax tree node kinds for a small expression language with literals,
 * identifiers, member and element access, and arithmetic, comparison, logical and conditional
 * operators.
 */
namespace GrapeCity.DataVisualization.Chart
{
	using GrapeCity.DataVisualization.Chart.Options;
	internal enum _TokenKind
	{
		Unknow,
		EOF,
		True,
		False,
		Null,
		NumberLiteral,
		StringLiteral,
		Identifier,
		At,
		OpenParen,
		CloseParen,
		OpenBracket,
		CloseBracket,
		Dot,
		LessThan,
		GreaterThan,
		LessThanEqual,
		GreaterThanEqual,
		EqualsEqual,
		ExclamationEqual,
		Plus,
		Minus,
		Asterisk,
		Slash,
		Percent,
		Exclamation,
		AmpersandAmpersand,
		BarBar,
		Question,
		Colon
	}
	internal enum SyntaxTreeKind {
    //Binary
    Add,
    Subtract,
    Multiply,
    Divide,
    Modulo,
    Conditional,
    GreaterThan,
    GreaterThanOrEqual,
    LessThan,
    LessThanOrEqual,
    Equal,
    NotEqual,
    AndAlso ,
    OrElse,
    //Unary
    Negate,
    UnaryPlus,
    Not,
    True,
    False,
    //Token
    Null,
    Number,
    String,
    At,
    //Primary
     ElementAccess,
     PropertyAccess,
    Parens,
    Identifier,
    //New operator
    IsTrue = 83,
    IsFalse
}
}
