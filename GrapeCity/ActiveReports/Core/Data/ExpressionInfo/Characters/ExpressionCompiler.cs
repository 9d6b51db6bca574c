/*
 * Builds compiled delegates from reflection metadata so that fields, properties, methods and
 * constructors can be read or invoked through object-typed signatures. Each method assembles a
 * System.Linq.Expressions tree and compiles it. An object-typed target parameter is cast to the
 * declaring type, or left null for static members. Each slot of an object[] argument array is
 * passed through ValueConverter.MakeExpression toward the declared parameter type, and the result
 * is boxed to object.
 */
using System;
using System.Linq;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters
{
    /// <summary>
    /// A set of convinience method for working with expression generation.
    /// </summary>
    internal static class ExpressionCompiler
    {
        /// <summary>
        /// Returns a delegate that casts target to type and reads the property. For a static getter
        /// the instance expression is null, so target is ignored. Value-type results are boxed by
        /// the outer Convert to object.
        /// </summary>
        public static Func<object, object> CompileGetter(Type type, PropertyInfo property)
        {
            var targetParam = Expression.Parameter(typeof(object), "target");
            return Expression.Lambda<Func<object, object>>(
                            Expression.Convert(
                                Expression.Property(property.GetGetMethod().IsStatic ? null
                                                                                      : Expression.Convert(targetParam, type), property),
                                typeof(object)), targetParam)
                            .Compile();
        }
        
        /// <summary>
        /// Same shape as the property overload: a static field ignores target, and an instance
        /// field casts target to type before reading. The value is boxed to object.
        /// </summary>
        public static Func<object, object> CompileGetter(Type type, FieldInfo field)
        {
            var targetParam = Expression.Parameter(typeof(object), "target");
            return Expression.Lambda<Func<object, object>>(
                            Expression.Convert(
                                Expression.Field(field.IsStatic ? null
                                                                : Expression.Convert(targetParam, type), field),
                                typeof(object)), targetParam)
                            .Compile();
        }

        /// <summary>
        /// Parameter p reads args[p], so args must hold at least as many items as the method has
        /// parameters, or the array index fails when the delegate runs.
        /// </summary>
        public static Func<object, object[], object> CompileMethod(Type type, MethodInfo method)
        {
            var targetParam = Expression.Parameter(typeof(object), "target");
            var args    = Expression.Parameter(typeof(object[]), "args");
            var arguments = from a in method.GetParameters()
                            select ValueConverter.MakeExpression(Expression.ArrayIndex(args, Expression.Constant(a.Position)), a.ParameterType);
            var call = Expression.Call(method.IsStatic ? null : Expression.Convert(targetParam, type), method, arguments);

            // A void call expression cannot be converted to object, so it is compiled as an Action
            // and wrapped in a lambda that returns null.
            if (method.ReturnType == typeof(void))
            {
                Action<object, object[]> action = Expression.Lambda<Action<object, object[]>>(call, targetParam, args).Compile();
                return (a, b) =>
                       {
                           action(a, b);
                           return null;
                       };
            }

            return Expression.Lambda<Func<object, object[], object>>(Expression.Convert(call, typeof(object)), targetParam, args).Compile();
        }

        /// <summary>
        /// The result has the same (target, args) delegate type as CompileMethod's, so
        /// DynamicDispatch can store constructors and methods under one delegate type. The boxed
        /// new instance is returned.
        /// </summary>
        public static Func<object, object[], object> CompileConstructor(Type type, ConstructorInfo method)
        {
            var targetParam = Expression.Parameter(typeof(object), "target");
            var args = Expression.Parameter(typeof(object[]), "args");
            var arguments = from a in method.GetParameters()
                            select ValueConverter.MakeExpression(Expression.ArrayIndex(args, Expression.Constant(a.Position)), a.ParameterType);
            return Expression.Lambda<Func<object, object[], object>>(Expression.Convert(Expression.New(method, arguments), typeof(object)), targetParam, args).Compile();
        }
    }
}
