/*
 * Resolves and invokes members by name at runtime, either on an instance or statically on a type.
 * Invoke and InvokeStatic feed InvokeImpl, which consults a per-type TypeDef of methods, property
 * getters, indexers, constructors and field getters keyed case-insensitively. InvokeImpl scores
 * each same-named candidate with GetWeight against the runtime argument types and calls the best
 * one through a compiled delegate. Before the call, InvokeMethod fills optional parameters with
 * defaults and packs trailing arguments into a params array. Afterwards it wraps a returned Type
 * in a TypeProxy. Most failed lookups yield null.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Linq.Expressions;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters;

namespace GrapeCity.Enterprise.Data.Expressions.Evaluation
{
    /// <summary>
    /// Provides a runtime method call dispatch.
    /// </summary>
    public static class DynamicDispatch
    {
        /// <summary>
        /// Substituted for a null args array, and used as the argument list for parameterless
        /// getter calls.
        /// </summary>
        private static readonly object[] EmptyArgs = new object[0];

        /// <summary>
        /// Turns a constructor or method into a (target, args) delegate, wrapped by
        /// MemoizeExtensions.Memoize. A constructor is recognised by a type test; anything else is
        /// cast to MethodInfo.
        /// </summary>
        private static readonly Func<MethodBase, Func<object, object[], object>> CompileMethod =
                MemoizeExtensions.Memoize((MethodBase method) =>
                {
                    var c = method as ConstructorInfo;
                    if (c != null)
                        return ExpressionCompiler.CompileConstructor(method.DeclaringType, c);
                    return ExpressionCompiler.CompileMethod(method.DeclaringType, (MethodInfo)method);
                }, true);

        /// <summary>
        /// Builds the TypeDef lookup tables for a type, also wrapped by MemoizeExtensions.Memoize.
        /// </summary>
        private static readonly Func<Type, TypeDef> GetTypeDef =
                MemoizeExtensions.Memoize((Type type) => new TypeDef(type), true);

        /// <summary>
        /// Per-argument scores summed by GetWeight; a higher total is a closer fit, and NoMatch on
        /// any argument rejects the candidate. For two arguments, two exact fits score 5 + 5 = 10,
        /// while a Byte passed to an Int32 parameter plus one exact argument scores 3 + 5 = 8.
        /// </summary>
        private const int NoMatch = 0;
        private const int ConvertibleMatch = 1;
        private const int ExplicitConvertibleMatch = 2;
        private const int ImplicitConvertibleMatch = 3;
        private const int AssignableMatch = 4;
        private const int ExactMatch = 5;

        /// <summary>
        /// Maps a target numeric type to the source types that convert to it implicitly in C#. It
        /// is filled once in the static constructor and only read afterwards.
        /// </summary>
        private static readonly Dictionary<Type, HashSet<Type>> ImplicitConvertions;

        /// <summary>
        /// Invokes the specified method with specified arguments.
        /// </summary>
        /// <param name="methodName">Specifies the name of the method to invoke.</param>
        /// <param name="target">Specifies the target of the method to invoke.</param>
        /// <param name="args">Specifies the arguments for the method to invoke.</param>
        /// <returns>A value of the method return.</returns>
        public static object Invoke(string methodName, object target, object[] args)
        {
            // A null target throws here. A null name becomes the empty string, which
            // TypeDef.GetMethods treats as a request for indexers, and null args become EmptyArgs.
            if (target == null)
                throw new ArgumentNullException("target");
            return InvokeImpl(target.GetType(), methodName ?? String.Empty, target, args ?? EmptyArgs);
        }
        
        /// <summary>
        /// Invokes the specified static member with specified arguments.
        /// </summary>
        /// <param name="methodName">Specifies the name of the method to invoke.</param>
        /// <param name="type">Specifies the type owning the method to invoke.</param>
        /// <param name="args">Specifies the arguments for the method to invoke.</param>
        /// <returns>A value of the method return.</returns>
        public static object InvokeStatic(string methodName, Type type, object[] args)
        {
            if (type == null)
                throw new ArgumentNullException("type");
            // A null target makes ResolveMethod consider only static methods and constructors.
            // methodName is passed unchanged and GetMethods reads its Length, so it must be
            // non-null.
            return InvokeImpl(type, methodName, null, args ?? EmptyArgs);
        }

        private static object InvokeImpl(Type type, string methodName, object target, object[] args)
        {
            // Dispatch on System.Type or any type assignable to it is refused, and the call yields
            // null.
            if (typeof(Type).GetTypeInfo().IsAssignableFrom(type))
                return null;
			
            var typeDef   = GetTypeDef(type);
            var methods   = typeDef.GetMethods(methodName);

            if (methods == null || methods.Count == 0) // no method with that name
            {
                // With no method of that name and no arguments, the name is tried as a public
                // field and read through its compiled getter. Otherwise the result is null.
                if (args.Length == 0) // try impicit getter
                {
                    var getter = typeDef.GetField(methodName);
                    if (getter != null)
                        return getter(target);
                }
                return null;
            }

            // Static resolution is used exactly when there is no target instance.
            MethodBase method = ResolveMethod(methods, args, target == null);

            // If nothing fits the arguments but the name denotes a single parameterless property
            // getter, the arguments are applied to the property's value. For example, Items(2)
            // reads Items, then looks up the empty name (the indexers) on the returned object with
            // args {2}.
            if (method == null && methods.Count == 1 && IsPropertyGetter(methods[0]))
            {
                var subTarget = InvokeMethod(methods[0], target, EmptyArgs);
                if (subTarget == null)
                    return null;
                
                return InvokeImpl(subTarget.GetType(), String.Empty, subTarget, args);
            }

            return method != null ? InvokeMethod(method, target, args) : null;
        }

        private static bool IsPropertyGetter(MethodBase method)
        {
            // Special-name methods with no parameters, meaning property getters here. Indexer
            // getters and operators take parameters and so are excluded.
            return method.IsSpecialName && method.GetParameters().Length == 0;
        }

        /// <summary>
        /// Adapts args to the method's parameter list before calling the compiled delegate. Missing
        /// optional parameters are filled first, and then any params tail is gathered into a typed
        /// array.
        /// </summary>
        private static object InvokeMethod(MethodBase method, object target, object[] args)
        {
            var func = CompileMethod(method);

            var pis = method.GetParameters();
            var piCount = pis.Length;

            // Pack rest arguments into arrays for params methods.
            var hasParams = piCount > 0 && HasParams(pis[piCount - 1]);

            // Insert default arguments
            if (args.Length < piCount)
            {
                var defaults = new object[piCount - args.Length];
                var count = 0;
                // Defaults are taken left to right from the first missing position and stop at the
                // first non-optional parameter; the params parameter itself is never filled here.
                // For example, f(int a, int b = 1, int c = 2) called with {5} gives {5, 1, 2}.
                for (var i = args.Length; i < (hasParams ? piCount - 1 : piCount); i++)
                {
                    var pi = pis[i];
                    if (!pi.IsOptional)
                        break;

                    defaults[count++] = pi.DefaultValue;
                }
                // Drops slots that were never filled, so only the defaults actually found are
                // appended.
                Array.Resize(ref defaults, count); // Cut out the unabled to fill
                args = args.Concat(defaults).ToArray();
            }

            if (hasParams)
            {
                var paramArgs = pis[piCount - 1];
                var elementType = paramArgs.ParameterType.GetElementType();
                // Every argument from the params position onward is converted by
                // ValueConverter.ToType to the element type and copied into a new array of that
                // element type, which becomes the last argument. For example, M(string s, params
                // int[] n) with {"a", 1, 2} becomes {"a", int[]{1, 2}}; with {"a"} alone the array
                // is empty.
                var items = args.Skip(piCount - 1)
                                .Select(v => ValueConverter.ToType(v, elementType))
                                .ToArray();
                var array = Array.CreateInstance(elementType, items.Length);
                Array.Copy(items, array, items.Length);
                args = args.Take(piCount - 1).Concat(new[] {array}).ToArray();
            }

            var result = func(target, args);

            // A returned Type is exposed only as a TypeProxy. A result equal to typeof(TypeProxy)
            // is reported as a proxy of System.Type instead.
            var type = result as Type;
            if (type != null)
            {
                if (type == typeof(TypeProxy))
                    return new TypeProxy(typeof(Type));
                
                return new TypeProxy(type);
            }
			
            // Assembly results are replaced by null.
            if (result is Assembly)
                return null;

            return result;
        }

        /// <summary>
        /// Picks the highest-weight candidate and returns null when none matches. The first
        /// ordinary candidate whose weight equals maxWeight returns at once. An exact-weight params
        /// candidate is only remembered and can be displaced later. Among other weights, only a
        /// strictly greater score replaces the current choice, so ties keep the earlier candidate.
        /// </summary>
        private static MethodBase ResolveMethod(IEnumerable<MethodBase> methods, object[] args, bool isStatic)
        {
            var pInvMethod = (MethodBase)null;
            var maxInvWeight = 0;

            // Best score reachable from the arguments alone; three arguments give 15. Filled
            // defaults can push a candidate above this. For example, f(int a, int b = 1) called
            // with {3} scores 10 against a maxWeight of 5, so it skips the early return and wins
            // on weight.
            var maxWeight = ExactMatch*args.Length;

            foreach (var m in methods)
            {
                // Constructors count as static, so they are only candidates when there is no
                // target.
                if (isStatic != (m.IsStatic || m is ConstructorInfo))
                    continue; // Exclude static members in instance case and vice verse.

                bool? hasParams;
                var w = GetWeight(m, args, out hasParams);

                if (w == NoMatch)
                    continue; // No methods candidates.

                if (w == maxWeight)
                {
                    // Exact match - favor ordinary method over varargs method.
                    if (hasParams == false || !HasParams(m))
                        return m;
                    
                    pInvMethod = m; // Varargs method with exact match.
                    maxInvWeight = w;
                }
                else if (w > maxInvWeight)
                {
                    pInvMethod = m;
                    maxInvWeight = w;
                }
            }
            return pInvMethod;
        }

        /// <summary>
        /// Sums MatchTypes over every argument and adds ExactMatch for each trailing parameter that
        /// is left to its default or to the params array. Returns NoMatch when the counts cannot
        /// line up or any argument fails. hasParams stays null when the method has no parameters,
        /// or when too few arguments are given and no parameter is optional.
        /// </summary>
        private static int GetWeight(MethodBase method, object[] args, out bool? hasParams)
        {
            var parameters = method.GetParameters();
            var parameterCount = parameters.Length;

            var hasDefaultValue = parameterCount > 0 && HasOptionalParams(parameters);

            // Too few arguments are tolerated only if some parameter is optional.
            if (args.Length < parameterCount && !hasDefaultValue)
            {
                hasParams = null;
                return NoMatch;
            }

            if (parameterCount == 0)
            {
                hasParams = null;
                return args.Length == 0 ? ExactMatch : NoMatch;
            }

            hasParams = parameterCount > 0 && HasParams(parameters[parameterCount - 1]);

            // Without params or optional parameters, the argument count must equal the parameter
            // count.
            if (args.Length != parameterCount && !hasParams.Value && !hasDefaultValue)
                return NoMatch;

            // Arguments at or past the last parameter are matched against varType: the params
            // element type, or else the last parameter's own type. For M(string s, params int[] n)
            // with {"a", 1, 2}, each argument scores 5, for a total of 15.
            var varType = hasParams.Value ? parameters[parameterCount - 1].ParameterType.GetElementType()
                                          : parameters[parameterCount - 1].ParameterType;

            var weight = 0;

            int i;
            for (i = 0; i < args.Length; i++)
            {
                var parameterType = i < parameterCount - 1 ? parameters[i].ParameterType : varType;
                var arg           = args[i];
                var argType       = arg != null ? arg.GetType() : null;

                var match = MatchTypes(parameterType, argType);
                
                if (match == NoMatch)
                    return NoMatch;

                weight += match;
            }

            // Use default value of argument for left parameters
            if (hasDefaultValue && i < parameterCount)
            {
                for (; i < parameterCount; i++)
                {
                    if (parameters[i].IsOptional || (hasParams.Value && i == parameterCount - 1))
                        weight += ExactMatch;
                    else
                        return NoMatch;
                }
            }
            return weight;
        }

        /// <summary>
        /// Ranks one argument type against one parameter type; ref parameters are compared by their
        /// element type. A null argument fits any non-value-type parameter, and never a value type,
        /// including Nullable&lt;T&gt;.
        /// </summary>
        private static int MatchTypes(Type paramType, Type argType)
        {
            if (paramType.IsByRef)
                paramType = paramType.GetElementType();

            if (paramType == argType)
                return ExactMatch;

            if (argType == null)
                return paramType.GetTypeInfo().IsValueType ? NoMatch : AssignableMatch;

            if (paramType.GetTypeInfo().IsAssignableFrom(argType))
                return AssignableMatch;

            // Falls through to implicit numeric, explicit numeric, string and operator
            // conversions.
            return MatchConvertibleTypes(argType, paramType);
        }

        private static bool HasParams(MethodBase m)
        {
            var parameters = m.GetParameters();
            return parameters.Length > 0 ? HasParams(parameters[parameters.Length - 1]) : false;
        }

        private static bool HasParams(ParameterInfo p)
        {
            // A params parameter is detected by ParamArrayAttribute.
            return p.IsDefined(typeof(ParamArrayAttribute), true);
        }

        /// <summary>
        /// True if any parameter is optional, not only the trailing ones.
        /// </summary>
        private static bool HasOptionalParams(ParameterInfo[] parameters)
        {
            for (var i = parameters.Length - 1; i >= 0; i--)
            {
                if (parameters[i].IsOptional)
                    return true;
            }
            return false;
        }
        
        static DynamicDispatch()
        {
            // Each entry lists the types that convert implicitly to the key. For example, Int32
            // accepts SByte, Byte, Int16, UInt16 and Char, so a Byte argument scores
            // ImplicitConvertibleMatch against an Int32 parameter.
            ImplicitConvertions = new[]
                                  {
                                      C(typeof(Int16),   typeof(SByte), typeof(Byte)),
                                      C(typeof(UInt16),  typeof(Byte),  typeof(Char)),
                                      C(typeof(Int32),   typeof(SByte), typeof(Byte), typeof(Int16), typeof(UInt16), typeof(Char)),
                                      C(typeof(UInt32),  typeof(Byte),  typeof(UInt16), typeof(Char)),
                                      C(typeof(Int64),   typeof(SByte), typeof(Byte), typeof(Int16), typeof(UInt16), typeof(Int32), typeof(UInt32), typeof(Char)),
                                      C(typeof(UInt64),  typeof(Byte),  typeof(UInt16), typeof(UInt32), typeof(Char)),
                                      C(typeof(Single),  typeof(SByte), typeof(Byte), typeof(Int16), typeof(UInt16), typeof(Int32), typeof(UInt32), typeof(Int64), typeof(UInt64), typeof(Char)),
                                      C(typeof(Double),  typeof(SByte), typeof(Byte), typeof(Int16), typeof(UInt16), typeof(Int32), typeof(UInt32), typeof(Int64), typeof(UInt64), typeof(Char), typeof(Single)),
                                      C(typeof(Decimal), typeof(SByte), typeof(Byte), typeof(Int16), typeof(UInt16), typeof(Int32), typeof(UInt32), typeof(Int64), typeof(UInt64), typeof(Char)),
                                  }.ToDictionary(t => t.Key, t => t.Value);
        }

        private static KeyValuePair<Type, HashSet<Type>> C(Type to, params Type[] from)
        {
            return new KeyValuePair<Type, HashSet<Type>>(to, new HashSet<Type>(from));
        }

        /// <summary>
        /// The order of tests sets the score. An implicit numeric conversion scores 3. Any other
        /// numeric-to-numeric pair, such as Double to Int32, scores 2. String conversions and cast
        /// operators score 1. Into string, the source can be an enum, char[], a type IsPrimitive
        /// accepts, or one with an operator. From string, the target must be char[], an IsPrimitive
        /// type, or reachable by an operator on String.
        /// </summary>
        private static int MatchConvertibleTypes(Type from, Type to)
        {
            HashSet<Type> derived;
            if (ImplicitConvertions.TryGetValue(to, out derived) && derived.Contains(from))
                return ImplicitConvertibleMatch;
            if (IsNumeric(from))
            {
                if (IsNumeric(to))
                    return ExplicitConvertibleMatch;
            }
            if (to == typeof(String))
            {
                if (from.GetTypeInfo().IsEnum)
                    return ConvertibleMatch;
                if (from == typeof(Char[]))
                    return ConvertibleMatch;
                if (IsPrimitive(from))
                    return ConvertibleMatch;
                if (HasCastOp(from, to))
                    return ConvertibleMatch;
            }
            else
            {
                if (from == typeof(String))
                {
                    if (to == typeof(Char[]))
                        return ConvertibleMatch;
                    if (IsPrimitive(to))
                        return ConvertibleMatch;
                    if (HasCastOp(from, to))
                        return ConvertibleMatch;
                }
                else
                {
                    if (HasCastOp(from, to))
                        return ConvertibleMatch;
                }
            }
            return NoMatch;
        }

        private static bool HasCastOp(Type from, Type to)
        {
            // Searches only the public static methods of the source type, named op_Implicit or
            // op_Explicit and matched on return type alone.
            return from.GetTypeInfo()
                       .GetMethods(BindingFlags.Static | BindingFlags.Public)
                       .Any(m => m.ReturnType == to && (m.Name == "op_Implicit" || m.Name == "op_Explicit"));
        }

        /// <summary>
        /// Determines whether the given type is a primitive type.
        /// </summary>
        /// <param name="type">The type to check.</param>
        /// <returns>
        ///     <c>true</c> if the given type is primitive type; otherwise, <c>false</c>.
        /// </returns>
        public static bool IsPrimitive(Type type)
        {
            // Besides the numeric types, Boolean, DateTime and String count here.
            // MatchConvertibleTypes uses this to admit conversions to and from string.
            switch (Type.GetTypeCode(type))
            {
                case TypeCode.Boolean:
                case TypeCode.Char:
                case TypeCode.SByte:
                case TypeCode.Byte:
                case TypeCode.Int16:
                case TypeCode.UInt16:
                case TypeCode.Int32:
                case TypeCode.UInt32:
                case TypeCode.Int64:
                case TypeCode.UInt64:
                case TypeCode.Single:
                case TypeCode.Double:
                case TypeCode.Decimal:
                case TypeCode.DateTime:
                case TypeCode.String:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// Char counts as numeric and Boolean does not. Any two such types score at least
        /// ExplicitConvertibleMatch.
        /// </summary>
        private static bool IsNumeric(Type type)
        {
            switch (Type.GetTypeCode(type))
            {
                case TypeCode.Char:
                case TypeCode.SByte:
                case TypeCode.Byte:
                case TypeCode.Int16:
                case TypeCode.UInt16:
                case TypeCode.Int32:
                case TypeCode.UInt32:
                case TypeCode.Int64:
                case TypeCode.UInt64:
                case TypeCode.Single:
                case TypeCode.Double:
                case TypeCode.Decimal:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// Wrapper returned in place of a System.Type result, exposing only Name, Fullname and
        /// Namespace. Equality and hashing follow the wrapped Type, so two proxies of one type
        /// compare equal.
        /// </summary>
        private sealed class TypeProxy
        {
            private readonly Type _type;
            
            public TypeProxy(Type type)
            {
                _type = type;
            }

            public string Name
            {
                get
                {
                    return _type.Name;
                }
            }

            public string Fullname
            {
                get
                {
                    return _type.FullName;
                }
            }

            public string Namespace
            {
                get
                {
                    return _type.Namespace;
                }
            }

            public override bool Equals(object obj)
            {
                var trg = obj as TypeProxy;
                return trg != null && _type == trg._type;
            }

            public override string ToString()
            {
                return _type.ToString();
            }

            public override int GetHashCode()
            {
                return _type.GetHashCode();
            }
        }

        //
        // Caching
        //
        private sealed class TypeDef
        {
            private static readonly MethodInfo[] EmptyMethods = new MethodInfo[0];

            /// <summary>
            /// Per-type lookup tables, each built on first use: methods by name and field getters
            /// by name, both ignoring case.
            /// </summary>
            private readonly Lazy<IDictionary<string, IList<MethodBase>>> _methods;
            private readonly Lazy<IDictionary<string, Func<object, object>>> _fields;
            /// <summary>
            /// Caches the empty-name (indexer) list after the first GetMethods call with an empty
            /// name.
            /// </summary>
            private IList<MethodBase> _indexers;

            public TypeDef(Type type)
            {
                Type = type;
                _methods = Lazy.New(GetAllMethods, threadSafe: true);
                _fields = Lazy.New(GetAllFields, threadSafe: true);
            }

            public Type Type { get; private set; }

            /// <summary>
            /// Groups public methods by name, then adds each readable non-indexed property under
            /// its own name with its getter as the only entry.
            /// </summary>
            private IDictionary<string, IList<MethodBase>> GetAllMethods()
            {
                var allMethods = new Dictionary<string, IList<MethodBase>>(StringComparer.OrdinalIgnoreCase);
                foreach (var m in Type.GetMethods())
                {
                    IList<MethodBase> methodsByName;
                    if (!allMethods.TryGetValue(m.Name, out methodsByName))
                    {
                        methodsByName = new List<MethodBase>();
                        allMethods.Add(m.Name, methodsByName);
                    }
                    methodsByName.Add(m);
                }
                var indices = new List<MethodBase>();
                foreach (var p in Type.GetProperties().Where(p => p.CanRead))
                {
                    var g = p.GetGetMethod();
                    // Indexed getters are gathered separately and registered together below.
                    if (p.GetIndexParameters().Length > 0)
                    {
                        indices.Add(g);
                    }
                    else
                    {
                        allMethods.Add(p.Name, new[] { g });
                    }
                }
                if (indices.Count > 0)
                {
                    // Indexers are reachable by the empty name, and also as Item and Properties
                    // when those names are not already used.
                    allMethods.Add(String.Empty, indices);
                    if (!allMethods.ContainsKey("Item"))
                        allMethods.Add("Item", indices);
                    if (!allMethods.ContainsKey("Properties"))
                        allMethods.Add("Properties", indices);
                }
                if (Type != typeof(void))
                {
                    // support implicit ctor invocation
                    var ctors = Type.GetConstructors(BindingFlags.Public | BindingFlags.Instance)
                                    .Cast<MethodBase>()
                                    .ToArray();
                    if (ctors.Length > 0)
                        allMethods.Add(".ctor", ctors);
                }
                return allMethods;
            }

            /// <summary>
            /// Compiles one getter per public field, keyed without regard to case.
            /// </summary>
            private IDictionary<string, Func<object, object>> GetAllFields()
            {
                var allFields = new Dictionary<string, Func<object, object>>(StringComparer.OrdinalIgnoreCase);
                foreach (var field in Type.GetFields())
                    allFields.Add(field.Name, ExpressionCompiler.CompileGetter(Type, field));
                return allFields;
            }

            public IList<MethodBase> GetMethods(string name)
            {
                IList<MethodBase> methods;
                var methodsByName = _methods.Value;
                // An empty name asks for the indexer getters; EmptyMethods is returned when the
                // type has none.
                if (name.Length == 0)
                {
                    if (_indexers == null)
                    {
                        if (!methodsByName.TryGetValue(String.Empty, out methods))
                            return EmptyMethods;
                        _indexers = methods;
                    }
                    return _indexers;
                }
                if (!methodsByName.TryGetValue(name, out methods))
                {
                    // An unknown name is retried as the get_ accessor of that name.
                    if (!methodsByName.TryGetValue("get_" + name, out methods)) // for implicit properties
                        return EmptyMethods;
                    return methods;
                }
                return methods;
            }

            public Func<object, object> GetField(string name)
            {
                Func<object, object> getter;
                // Returns null when the type has no public field of that name.
                if (!_fields.Value.TryGetValue(name, out getter))
                    return null;
                return getter;
            }
        }

        //
        // Helpers
        // 

        private class Lazy
        {
            /// <summary>
            /// Lets the Lazy&lt;T&gt; type argument be inferred from the initializer. With
            /// threadSafe true, Lazy&lt;T&gt; runs the initializer once under a lock.
            /// </summary>
            public static Lazy<T> New<T>(Func<T> initializer, bool threadSafe = false)
            {
                return new Lazy<T>(initializer, threadSafe);
            }
        }
    }
}
