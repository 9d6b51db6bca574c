/*
 * Provides helpers over ExpressionInfo trees: validity and emptiness checks, negation, and lookups
 * for identifiers and field references. The two Replace walks recurse by node type over functions,
 * constants, identifiers, compounds, intrinsic casts, new-expressions and Nothing, give rebuilt
 * nodes empty expression text, and return null for any other node type. The first hands each node
 * to a caller-supplied function bottom-up and reuses unchanged subtrees; the second renames
 * identifiers, always rebuilds, and reports through a ref flag whether any name changed, which
 * ReplaceIdentifier uses to choose between the new tree and the original.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.Expressions.Parser.Trees;
using GrapeCity.Enterprise.Data.Expressions.Tools;


namespace GrapeCity.Enterprise.Data.Expressions
{
    /// <summary>
    /// Extension methods to simplify manipulation of expressions.
    /// To use add "using GrapeCity.Enterprise.Data.Expressions;" directive.
    /// </summary>
    public static class ExpressionExtensions
    {
        #region Validating expressions

        /// <summary>
        /// Returns true if the expression is valid.
        /// </summary>
        /// <param name="expression"></param>
        /// <returns></returns>
        public static bool IsValid(this ExpressionInfo expression)
        {
            // A null expression counts as valid; otherwise the answer comes from
            // Validate().IsValid.
            if (expression == null)
                return true;
            return expression.Validate().IsValid;
        }

        /// <summary>
        /// Returns true if the expression is null or  or has  no data.
        /// </summary>
        /// <param name="expression"></param>
        /// <returns></returns>
        public static bool IsNullOrEmpty(this ExpressionInfo expression)
        {
            // True for a null node, a node whose Expression text is null, or one the base reports
            // as IsEmptyString.
            if (expression == null) return true;

            if (expression.Expression == null) return true;
            return expression.IsEmptyString;
        }

        #endregion

        #region Replacing of the tree elements

        /// <summary>
        /// Select is lazy, so ToArray must run before gotModified is read; the closure sets the
        /// flag as each element is rebuilt, and any element returned different from its input marks
        /// the whole array modified.
        /// </summary>
        private static ExpressionInfo[] Replace(ExpressionInfo[] array, Func<ExpressionInfo, ExpressionInfo> replacer, out bool modified)
        {
            bool gotModified = false;
            var newArray = array.Select(a =>
            {
                var newValue = Replace(a, replacer);
                if (newValue != a) gotModified = true;
                return newValue;

            }).ToArray();
            modified = gotModified;
            return newArray;
        }

        /// <summary>
        /// Children are replaced first, then replacer is called on the node itself, receiving a
        /// rebuilt node when any child changed and the original otherwise, so returning the
        /// argument keeps that subtree unchanged. A Nothing node comes back as a fresh instance
        /// without calling replacer, and unknown node types give null.
        /// </summary>
        public static ExpressionInfo Replace(this ExpressionInfo e, Func<ExpressionInfo, ExpressionInfo> replacer)
        {
            var function = e as FunctionExpressionInfo;
            if (function != null)
            {
                // recalculate arguments
                bool modified;
                var args = Replace(function.Arguments, replacer, out modified);
                return replacer(modified 
                    ? new FunctionExpressionInfo("", function.ResultType, function.Qualifier, function.MethodName, args) 
                    : function);
            }
            var constant = e as ConstantExpressionInfo;
            if (constant != null)
            {
                return replacer(constant);
            }
            var identifier = e as IdentifierExpressionInfo;            
            if (identifier != null)
            {                
                // The identifier's name also goes through replacer and is cast back to string for
                // the rebuilt node.
                var id = replacer(identifier.Identifier);
                // did id got modified or not
                bool modified = id != identifier.Identifier;     
                if (identifier.Children().Any())
                {
                    // Child can be id or function, e g. "REMOVENEWLINE(x).userid"][[ id "userid"  has a Qualifier with value REMOVENEWLINE(x)
                    var qualifier = identifier.Children().First();
                    var newQualifier = Replace(qualifier, replacer);
                    // did qualifier get modified 
                    modified = modified || qualifier != newQualifier;                    
                    return replacer(modified 
                        ? new IdentifierExpressionInfo("", identifier.ResultType, newQualifier, (string)id) 
                        : identifier);
                }
                return replacer(modified 
                    ? new IdentifierExpressionInfo("", identifier.ResultType, (string)id) 
                    : identifier);
            }
            var compound = e as CompoundExpressionInfo;
            if (compound != null)
            {
                var left = Replace(compound.InfoLeft, replacer);
                var right = Replace(compound.InfoRight, replacer);                                               
                return replacer(left != compound.InfoLeft || right != compound.InfoRight 
                    ? new CompoundExpressionInfo("", compound.ResultType, Replace(compound.InfoLeft, replacer), Replace(compound.InfoRight, replacer), compound.OperatorType) 
                    : compound);
            }
            var intrinsicCast = e as IntrinsicCastExpressionInfo;
            if (intrinsicCast != null)
            {                
                var child = intrinsicCast.Children().First();
                var obj = Replace(child, replacer);                                                 
                return replacer(child != obj 
                    ? new IntrinsicCastExpressionInfo("", obj, intrinsicCast.ResultType, intrinsicCast.IntrinsicType) 
                    : intrinsicCast);
            }
            var newExpressionInfo = e as NewExpressionInfo;
            if (newExpressionInfo != null)
            {
                // recalculate arguments
                bool modified;
                var args = Replace(newExpressionInfo.Arguments, replacer, out modified);
                return replacer(modified
                    ? new NewExpressionInfo("", newExpressionInfo.ResultType, newExpressionInfo.QualifierName, args)
                    : newExpressionInfo);
            }
            if (e is NothingExpressionInfo)
            {
                return NothingExpressionInfo.Create();
            }
            return null;
        }

        /// <summary>
        /// Rebuilds the whole tree even when nothing changes, passing each identifier name,
        /// qualifiers included, through replacer; constants are copied with their value, result
        /// type and IsExpression flag. isModified is only ever set to true here, so the caller must
        /// start it as false.
        /// </summary>
        internal static ExpressionInfo Replace(this ExpressionInfo e, Func<string, string> replacer, ref bool isModified)
        {
            var function = e as FunctionExpressionInfo;
            if (function != null)
            {
                var argList = new List<ExpressionInfo>();
                foreach (var arg in function.Arguments)
                {
                    argList.Add(Replace(arg, replacer, ref isModified));
                }
                return new FunctionExpressionInfo("", function.ResultType, function.Qualifier, function.MethodName, argList.ToArray());
            }
            var constant = e as ConstantExpressionInfo;
            if (constant != null)
            {
                return new ConstantExpressionInfo("", constant.Value, constant.ResultType, constant.IsExpression);
            }
            var identifier = e as IdentifierExpressionInfo;
            if (identifier != null)
            {
                // replacer runs here to detect a change and again when building the node below, so
                // it must return the same name for the same input.
                var id = replacer(identifier.Identifier);
                isModified = !string.Equals(id, identifier.Identifier) || isModified;
                if (!identifier.Children().Any())
                {
                    return new IdentifierExpressionInfo("", identifier.ResultType, replacer(identifier.Identifier));
                }
                // The qualifier, taken as the first child, is renamed recursively before the node
                // is rebuilt.
                return new IdentifierExpressionInfo("", identifier.ResultType, Replace(identifier.Children().First(), replacer, ref isModified), replacer(identifier.Identifier));
            }
            var compound = e as CompoundExpressionInfo;
            if (compound != null)
            {
                return new CompoundExpressionInfo("", compound.ResultType, Replace(compound.InfoLeft, replacer, ref isModified), Replace(compound.InfoRight, replacer, ref isModified), compound.OperatorType);
            }
            var intrinsicCast = e as IntrinsicCastExpressionInfo;
            if (intrinsicCast != null)
            {
                return new IntrinsicCastExpressionInfo("", Replace(intrinsicCast.Children().First(), replacer, ref isModified), intrinsicCast.ResultType, intrinsicCast.IntrinsicType);
            }
            var newExpressionInfo = e as NewExpressionInfo;
            if (newExpressionInfo != null)
            {
                var argList = new List<ExpressionInfo>();
                foreach (var arg in newExpressionInfo.Arguments)
                {
                    argList.Add(Replace(arg, replacer, ref isModified));
                }
                return new NewExpressionInfo("", newExpressionInfo.ResultType, newExpressionInfo.QualifierName, argList.ToArray());
            }
            if (e is NothingExpressionInfo)
            {
                return NothingExpressionInfo.Create();
            }
            return null;
        }

        /// <summary>
        /// Returns the original instance when no identifier name changed; otherwise regenerates the
        /// expression text of the new root before returning it.
        /// </summary>
        public static ExpressionInfo ReplaceIdentifier(this ExpressionInfo originalExpression, Func<string, string> replacer)
        {
            bool isModified = false;
            var newExpression = originalExpression.Replace(replacer, ref isModified);
            if (isModified) newExpression.GenerateExpressionString();
            return isModified ? newExpression : originalExpression;
        }

        #endregion

        /// <summary>
        /// Return new expression, that is the logical negation of <param name="originalExpression"></param>
        /// </summary>
        /// <param name="originalExpression"></param>
        /// <returns></returns>
        public static ExpressionInfo Not(this ExpressionInfo originalExpression)
        {
            // Null or empty input throws ArgumentNullException; otherwise the result is a unary
            // Not compound with a null left operand, the original as its right operand and the
            // original's result type.
            if (originalExpression.IsNullOrEmpty())
                throw new ArgumentNullException("originalExpression");
            return new CompoundExpressionInfo("", originalExpression.ResultType, null, originalExpression, Parser.Trees.Expressions.OperatorType.Not);
        }

        #region methods allows to traversal and search the particular (simple) structures in the tree  

        /// <summary>
        /// For extension methods purpose. 
        /// </summary>
        /// <param name="t"></param>
        /// <param name="names"></param>
        /// <returns></returns>
        [System.Obsolete("To be moved to the ExpressionInfo or Rendering assembly.")]
        public static bool IsFunc(this ExpressionInfo t, params string[] names)
        {
            // Only unqualified function calls match, and the name comparison ignores case, so
            // IsFunc("sum") matches a call to Sum.
            var func = t as FunctionExpressionInfo;
            if (func != null && func.Qualifier == null)
                return names.Any(s => string.Equals(func.MethodName, s, StringComparison.OrdinalIgnoreCase));
            return false;
        }

        [System.Obsolete("To be moved to the ExpressionInfo or Rendering assembly.")]
        public static bool HasRefsToId(this ExpressionInfo expr, string name)
        {
            // A null node or one whose IsExpression is false never matches; otherwise each node
            // produced by Flatten over Children is checked for an identifier whose Identifier
            // equals name using ==.
            if (expr == null)
                return false;
            if (!expr.IsExpression)
                return false;

            return expr.Flatten(x => x.Children()).Any(x =>
            {
                var id = x as IdentifierExpressionInfo;
                return id != null && id.Identifier == name;
            });
        }

        /// <summary>
        /// Checks if an expression e is IdentifierExpressionInfo with Identifier name.
        /// </summary>
        /// <param name="e"></param>
        /// <param name="name"></param>
        /// <returns></returns>
        public static bool IsId(this ExpressionInfo e , string name)
        {
            // A null or non-identifier node gives false and the name comparison ignores case; as
            // an extension method it can be called on a null Qualifier, which FindReference relies
            // on.
            var id = e as IdentifierExpressionInfo;
            return (id != null && string.Equals(id.Identifier, name, StringComparison.OrdinalIgnoreCase));
        }
        
        /// <summary>
        ///  Helper method to find a reference to a field. It is allow to find expressions such as refName, or refName!identifier, or functions of a such form: Classify(refName)
        /// </summary>
        /// <param name="e"></param>
        /// <param name="refName"></param>
        /// <returns></returns>
        public static ExpressionInfo FindReference(this ExpressionInfo e, string refName)
        {
            // With refName "Ref", three shapes match: Ref!Amount returns the identifier part
            // Amount, an unqualified single-argument call Ref(x) returns x, and a single-argument
            // call qualified by Ref returns the argument's name when it is an unqualified
            // identifier and the argument itself otherwise. Anything else gives null.
            var identifier = e as IdentifierExpressionInfo;
            if (identifier != null)
            {
                if (identifier.Qualifier.IsId(refName))
                    return identifier.Identifier;
            }
            var function = e as FunctionExpressionInfo;
            if (function != null && function.Arguments.Length == 1)
            {
                if (function.Qualifier == null && string.Equals(function.MethodName, refName, StringComparison.OrdinalIgnoreCase))
                    return function.Arguments[0];
                if (function.Qualifier.IsId(refName))
                {
                    // Qualified function with 1 argument is actually a dataset name even if the argument has a form of this_dataset!datasetname.
                    // we don't need this qualifier in this context and return the just the argument.
                    var argument = function.Arguments[0] as IdentifierExpressionInfo;
                    if (argument != null && argument.Qualifier == null)
                        return argument.Identifier;
                    return function.Arguments[0];
                }
            }
            return null;
        }
        #endregion
    }
}
