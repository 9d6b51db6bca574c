/*
 * Exposes framework and Visual Basic helper types to the expression evaluator as case-insensitive
 * dynamic objects that are looked up by name. The static constructor fills FrequentObjects and the
 * three namespace roots once, before any member runs. TryGetValue resolves the roots first and
 * then falls back to the flat map. LoadModule builds a separate tree of namespaces and types from
 * the public types of given assemblies. TypeInstance sends member reads and calls to
 * DynamicDispatch.InvokeStatic, while the other wrappers only look up children or fields.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;

namespace GrapeCity.Enterprise.Data.Expressions.Evaluation
{
	public static class FrameworkInvoke
	{
		/// <summary>
		/// Holds short aliases, simple names and full names side by side; Add throws on a repeated
		/// key, so each name must be unique ignoring case.
		/// </summary>
		private static readonly IDictionary<string, IDynamicObject> FrequentObjects =
			new Dictionary<string, IDynamicObject>(StringComparer.OrdinalIgnoreCase);

		private static readonly INamedDynamicObject NsSystem;
		private static readonly INamedDynamicObject NsVB;
		private static readonly INamedDynamicObject NsMS;

		public static bool TryGetValue(string name, out IDynamicObject value)
		{
			// These three roots are checked before the flat map, so a bare namespace name always
			// yields the tree node.
			if ("System".Equals(name, StringComparison.OrdinalIgnoreCase))
			{
				value = NsSystem;
				return true;
			}

			if ("Microsoft".Equals(name, StringComparison.OrdinalIgnoreCase))
			{
				value = NsMS;
				return true;
			}

			if ("VisualBasic".Equals(name, StringComparison.OrdinalIgnoreCase))
			{
				value = NsVB;
				return true;
			}


			return FrequentObjects.TryGetValue(name, out value);
		}

		/// <summary>
		/// Wraps an enum so that its members can be read by name.
		/// </summary>
		private static ITypedDynamicObject MakeEnum(Type type, string name = null)
		{
			return new EnumObject(type, name);
		}

		static FrameworkInvoke()
		{
			// Aliases are registered only under the alias, so both "int" and "integer" map to
			// Int32, but neither is added to the System namespace.
			foreach (var t in new[]
			{
				new TypeInstance(typeof(bool), "bool"),
				new TypeInstance(typeof(short), "short"),
				new TypeInstance(typeof(ushort), "ushort"),
				new TypeInstance(typeof(int), "int"),
				new TypeInstance(typeof(int), "integer"),
				new TypeInstance(typeof(uint), "uint"),
				new TypeInstance(typeof(long), "long"),
				new TypeInstance(typeof(ulong), "ulong"),
				new TypeInstance(typeof(float), "float"),
			})
			{
				FrequentObjects.Add(t.Name, t);
			}

			var systemChildren = new List<TypeInstance>();
			foreach (var t in new[]
			{
				new TypeInstance(typeof(Convert)),
				new TypeInstance(typeof(DateTime)),
				new TypeInstance(typeof(TimeSpan)),
				new TypeInstance(typeof(Math)),

				new TypeInstance(typeof(bool)),
				new TypeInstance(typeof(sbyte)),
				new TypeInstance(typeof(byte)),
				new TypeInstance(typeof(short)),
				new TypeInstance(typeof(ushort)),
				new TypeInstance(typeof(int)),
				new TypeInstance(typeof(uint)),
				new TypeInstance(typeof(long)),
				new TypeInstance(typeof(ulong)),
				new TypeInstance(typeof(float)),
				new TypeInstance(typeof(double)),
				new TypeInstance(typeof(decimal)),
				new TypeInstance(typeof(char)),
				new TypeInstance(typeof(string)),
				new TypeInstance(typeof(object)),
				new TypeInstance(typeof(DBNull)),
				new TypeInstance(typeof(Array)),

				new TypeInstance(typeof(UriBuilder)),
				new TypeInstance(typeof(Uri)),
				new TypeInstance(typeof(TimeZoneInfo)),

				new TypeInstance(typeof(System.Globalization.CultureInfo)),
			})
			{
				// Each type is added under two keys, e.g. typeof(int) under "Int32" and
				// "System.Int32".
				FrequentObjects.Add(t.Name, t);
				FrequentObjects.Add(t.Type.FullName, t);

				// Only types that sit directly in System become children of the System node;
				// CultureInfo, whose full name is System.Globalization.CultureInfo, is reachable
				// only through the flat map.
				if (t.Type.FullName == "System." + t.Name)
				{
					systemChildren.Add(t);
				}
			}

			NsSystem = new Namespace("System", systemChildren.ToArray());

			var vbChildren = new List<ITypedDynamicObject>();
			foreach (var t in new[]
			{
				MakeEnum(typeof(DateInterval)),
				MakeEnum(typeof(FirstDayOfWeek)),
				MakeEnum(typeof(FirstWeekOfYear)),
				MakeEnum(typeof(CompareMethod)),

				new TypeInstance(typeof(Strings)),
				new TypeInstance(typeof(Conversion)),
				new TypeInstance(typeof(DateAndTime)),
				new TypeInstance(typeof(Information)),
				new TypeInstance(typeof(Financial)),
				new TypeInstance(typeof(VBMath)),
			})
			{
				FrequentObjects.Add(t.Name, t);
				// The prefix is a fixed string, not the type's real namespace, which keeps keys
				// like "Microsoft.VisualBasic.Strings" consistent with the NsMS → NsVB → Strings
				// path.
				FrequentObjects.Add("Microsoft.VisualBasic." + t.Name, t);
				vbChildren.Add(t);
			}

			NsVB = new Namespace("VisualBasic", vbChildren.ToArray());
			NsMS = new Namespace("Microsoft", new[] { NsVB });
		}

		/// <summary>
		/// Only entries that carry a Type produce a result, e.g. "integer" gives typeof(int);
		/// unknown names give null.
		/// </summary>
		public static Type ResolveType(string name)
		{
			var value = FrequentObjects.TryGetValue(name, out var o) ? o as ITypedDynamicObject : null;
			return value?.Type;
		}

		public static IDynamicObject LoadModule(IEnumerable<Assembly> assemblies)
		{
			// ToDictionary throws if two top-level names coincide ignoring case, e.g. a global type
			// and a root namespace with the same name.
			return new Module(LoadDynamicObjects(assemblies ?? Enumerable.Empty<Assembly>())
				.ToDictionary(t => t.Name, t => (IDynamicObject) t, StringComparer.OrdinalIgnoreCase));
		}

		/// <summary>
		/// Non-interface, non-nested types are grouped by namespace, and each namespace is split
		/// into segments and grouped by its first segment. For example, A.B.X and A.Y become
		/// namespace A, which holds Y and a child B that holds X. Types in the global namespace get
		/// the key "", so they are returned at the top level without a wrapper.
		/// </summary>
		private static IEnumerable<INamedDynamicObject> LoadDynamicObjects(IEnumerable<Assembly> assemblies)
		{
			return GetTypes(assemblies)
				.Where(t => !t.GetTypeInfo().IsInterface && !t.IsNested)
				.GroupBy(t => t.Namespace ?? "")
				.Select(n => new {n, ns = n.Key.Split('.')})
				.Select(a => new KeyValuePair<string[], INamedDynamicObject[]>(a.ns, ToObjects(a.n).ToArray()))
				.GroupBy(t => t.Key.FirstOrDefault() ?? string.Empty)
				.SelectMany(n =>
					n.Key.Length != 0
						? MakeNamespace(n.Key, 0, n)
						: n.SelectMany(t => t.Value),
					(n, t) => t);
		}

		/// <summary>
		/// Yields one Namespace for the segment at this level. Entries that have no deeper segment
		/// add their types here directly, and the rest are grouped by the next segment into child
		/// namespaces.
		/// </summary>
		private static IEnumerable<INamedDynamicObject> MakeNamespace(string name, int level,
			IEnumerable<KeyValuePair<string[], INamedDynamicObject[]>> subtree)
		{
			yield return new Namespace(name, subtree
				.GroupBy(t => level + 1 < t.Key.Length ? t.Key[level + 1] : "")
				.SelectMany(n =>
					n.Key.Length != 0
						? MakeNamespace(n.Key, level + 1, n)
						: n.SelectMany(t => t.Value),
					(n, t) => t));
		}

		private static IEnumerable<INamedDynamicObject> ToObjects(IEnumerable<Type> types)
		{
			return types.Select(t => (INamedDynamicObject) new TypeInstance(t));
		}

		/// <summary>
		/// An assembly whose GetExportedTypes throws contributes no types instead of stopping the
		/// sequence.
		/// </summary>
		private static IEnumerable<Type> GetTypes(IEnumerable<Assembly> assemblies)
		{
			foreach (var assembly in assemblies)
			{
				var types = Type.EmptyTypes;
				try
				{
					types = assembly.GetExportedTypes();
				}
				catch (NotSupportedException)
				{
				}
				catch (Exception)
				{
				}

				foreach (var type in types)
				{
					yield return type;
				}
			}
		}

		/// <summary>
		/// Name defaults to the CLR type name. A member read passes null arguments and a call
		/// passes the given ones, and both are dispatched statically on Type.
		/// </summary>
		private class TypeInstance : MarshalByRefObject, ITypedDynamicObject
		{
			public TypeInstance(Type type, string name = null)
			{
				Type = type;
				Name = name ?? type.Name;
			}

			public Type Type { get; private set; }

			public string Name { get; private set; }

			public object GetValue(string name)
			{
				return DynamicDispatch.InvokeStatic(name, Type, null);
			}

			public object Invoke(string name, object[] args)
			{
				return DynamicDispatch.InvokeStatic(name, Type, args);
			}
		}

		/// <summary>
		/// Holds only child types and namespaces, keyed case-insensitively. An unknown name gives
		/// null, and Invoke always gives null.
		/// </summary>
		private class Namespace : MarshalByRefObject, INamedDynamicObject
		{
			private readonly IDictionary<string, INamedDynamicObject> _values;

			public Namespace(string name, IEnumerable<INamedDynamicObject> values = null)
			{
				Name = name;

				_values = (values ?? Enumerable.Empty<INamedDynamicObject>())
					.ToDictionary(t => t.Name,
						t => t,
						StringComparer.OrdinalIgnoreCase);
			}

			public string Name { get; private set; }

			public object GetValue(string name)
			{
				return _values.TryGetValue(name, out var value)
					? value
					: null;
			}

			public object Invoke(string name, object[] args)
			{
				return null;
			}
		}

		/// <summary>
		/// Public static fields are copied once in the constructor. Invoke with no arguments acts
		/// as a field read, and any arguments give null.
		/// </summary>
		private class EnumObject : MarshalByRefObject, ITypedDynamicObject
		{
			private readonly IDictionary<string, object> _fields;

			public EnumObject(Type type, string name = null)
			{
				Type = type;
				Name = name ?? type.Name;
				_fields = Type
					.GetTypeInfo()
					.GetFields(BindingFlags.Static | BindingFlags.Public)
					.ToDictionary(f => f.Name,
						f => f.GetValue(null),
						StringComparer.OrdinalIgnoreCase);
			}

			public Type Type { get; private set; }

			public string Name { get; private set; }

			public object GetValue(string name)
			{
				return _fields.TryGetValue(name, out var value)
					? value
					: null;
			}

			public object Invoke(string name, object[] args)
			{
				return args.Length == 0 ? GetValue(name) : null;
			}
		}

		/// <summary>
		/// Top-level container returned by LoadModule, which resolves names only; Invoke always
		/// gives null.
		/// </summary>
		private class Module : MarshalByRefObject, IDynamicObject
		{
			private readonly IDictionary<string, IDynamicObject> _values;

			public Module(IDictionary<string, IDynamicObject> values)
			{
				_values = values;
			}

			public object GetValue(string name)
			{
				return _values.TryGetValue(name, out var value)
					? value
					: null;
			}

			public object Invoke(string name, object[] args)
			{
				return null;
			}
		}

		/// <summary>
		/// Name is the key used in every dictionary built here.
		/// </summary>
		private interface INamedDynamicObject : IDynamicObject
		{
			string Name { get; }
		}

		private interface ITypedDynamicObject : INamedDynamicObject
		{
			Type Type { get; }
		}
	}
}
