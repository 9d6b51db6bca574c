/*
 * Supplies a waterfall bar plot builder that chart layout code can find through a query, along
 * with the lookup helpers it depends on. _buildPlotDefinition resolves the plot's data schema and
 * compares the plot's type string. It then runs the candidate rules and wraps the plot in a
 * WaterfallPlotDefinition, returning it only when that definition yields a waterfall option. Every
 * string the plugin compares or reports comes from ResourceStrings.LookupString, and every flag
 * and the priority come from EmbeddedArrays. Each of those stores is filled once from a manifest
 * resource by a static constructor on first use.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend 
{
	using System;
	using System.Collections.Generic;
	/// <summary>
	/// Acts both as the plot builder and as its own plugin descriptor, so queryInterface can hand
	/// back the same instance.
	/// </summary>
	internal class WaterfallPlotPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo 
	{
		private string pluginName;
		private string pluginType;
		private double pluginPriority;

		/// <summary>
		/// Reading name, priority and type here forces both lookup stores to load the first time a
		/// plugin is constructed.
		/// </summary>
		public WaterfallPlotPlugin() 
		{
			name = ResourceStrings.LookupString("La\"<9tw",57946);
			priority = EmbeddedArrays.GetDouble(1);
			type = ResourceStrings.LookupString("Ua\"",60547);
		}

		/// <summary>
		/// Returns null in three cases: the type string differs, the candidate check fails, or the
		/// built definition has no waterfall option.
		/// </summary>
		public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition node, PlotConfig3 chart, IPlotCoordinateSystems contextParameters) 
		{
			// The schema is resolved before the type comparison, so it is looked up even for plots
			// this plugin then rejects.
			IDataSchema dataSchema = node._findDataSchema(chart.data);
			if (chart.type == ResourceStrings.LookupString("W\a.\"\0:",60136))
				if (IsWaterfallCandidate(chart, dataSchema))
				{
					var config = new WaterfallPlotDefinition<ICoordinateLayoutDefinition>(node, dataSchema, chart, null);
					return config._getWaterfallOption() == null ? null : config;
				}

			return null;
		}

		/// <summary>
		/// Yields the flag stored at integer index 1 only when config.bar.waterfall exists,
		/// category fields resolve, and no value is a MeasureEncoding. Every other path yields the
		/// flag at index 0.
		/// </summary>
		protected bool IsWaterfallCandidate(PlotConfig3 plot, IDataSchema dataSchema) 
		{
			// A null at any level of the config chain short-circuits, so the deeper members are
			// never read.
			if (plot.config == null || plot.config.bar == null || plot.config.bar.waterfall == null)
				return EmbeddedArrays.GetInt(0) != 0;

			if (plot.encodings != null)
                if (plot.encodings.category != null)
                {
                    if (HasCategoryFields(plot.encodings.category, dataSchema))
                    {
                        if (HasMeasureEncoding(plot.encodings.values))
                        {
                            return EmbeddedArrays.GetInt(0) != 0;
                        }

                        return EmbeddedArrays.GetInt(1) != 0;
                    }

                    return EmbeddedArrays.GetInt(0) != 0;
                }

            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// Builds the hierarchical field definitions from the category's field and label against
        /// the schema, and reports whether any came back. A null field skips the build entirely.
        /// </summary>
        private bool HasCategoryFields(IDistinctTransform category, IDataSchema dataSchema) 
		{
			var @field = category.@field;
			if (@field == null)
				return EmbeddedArrays.GetInt(0) != 0;

			var hierarchicalDataFields = DataFieldDefinitionFactory._buildHierarchicalDataFieldDefinitions(@field, category.label, dataSchema, EmbeddedArrays.GetInt(1) != 0);
			if (hierarchicalDataFields.Count == 0)
				return EmbeddedArrays.GetInt(0) != 0;

			return EmbeddedArrays.GetInt(1) != 0;
		}

		/// <summary>
		/// The scan stops at the first MeasureEncoding. A null or empty list falls through to the
		/// index-0 flag.
		/// </summary>
		private bool HasMeasureEncoding(List<ChartAxis2> values) 
		{
			if (values == null)
				return EmbeddedArrays.GetInt(0) != 0;

			foreach (var item in values)
			{
				if (item is MeasureEncoding)
					return EmbeddedArrays.GetInt(1) != 0;
			}

			return EmbeddedArrays.GetInt(0) != 0;
		}

		public string name 
		{
			get 
			{
				return pluginName;
			}
			private set 
			{
				pluginName = value;
			}
		}

		public string type 
		{
			get 
			{
				return pluginType;
			}
			private set 
			{
				pluginType = value;
			}
		}

		public double priority 
		{
			get 
			{
				return pluginPriority;
			}
			private set 
			{
				pluginPriority = value;
			}
		}

		/// <summary>
		/// Uses ordinal, case-sensitive string equality against two looked-up names. A match
		/// returns this instance, and anything else returns null.
		/// </summary>
		public IInterfaceQueryable queryInterface(string a) 
		{
			if (a == ResourceStrings.LookupString("La\"m;=",57639) || a == ResourceStrings.LookupString("La\"y5(", 59725))
			{
				return this;
			}

			return null;
		}
	}

	/// <summary>
	/// Hands out one shared plugin instance for the whole process.
	/// </summary>
	internal class PluginProvider 
	{
		private static IPluginInfo instance;

		/// <summary>
		/// Synchronized on a static method locks on the type, so concurrent first calls still
		/// create only one plugin.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static IPluginInfo _buildPlotPlugin() 
		{
			if (instance == null)
			{
				instance = new WaterfallPlotPlugin();
			}

			return instance;
		}
	}
}

namespace GrapeCity.DataVisualization.Chart.Resources
{
	using System;

	[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0")]
	[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
	internal class GrapeCity_DataVisualization_Chart
	{
		private static global::System.Resources.ResourceManager resourceMan;
		private static global::System.Globalization.CultureInfo resourceCulture;

		internal GrapeCity_DataVisualization_Chart()
		{
		}

		[global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		internal static global::System.Resources.ResourceManager ResourceManager
		{
			get
			{
				if (resourceMan == null)
				{
					// The manager is created on first access. Its base name comes from
					// ResourceStrings, so this also triggers loading of the key store.
					resourceMan = new global::System.Resources.ResourceManager(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("La!3\"-\014009$\0205",60319), typeof(GrapeCity_DataVisualization_Chart).Assembly);
				}

				return resourceMan;
			}
		}

		[global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		internal static global::System.Globalization.CultureInfo Culture
		{
			get
			{
				return resourceCulture;
			}
		}
	}
}

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend 
{
	using System;
	using System.IO;
	using System.Reflection;

	/// <summary>
	/// Gives indexed access to typed values read once from an embedded resource. Asking for an
	/// index past a loaded array throws IndexOutOfRangeException. If an array's stored count was
	/// zero or negative, it stays null and any access throws NullReferenceException.
	/// </summary>
	internal class EmbeddedArrays 
	{
		public static int GetInt(int index) 
		{
			return EmbeddedArrays.EmbeddedDataStore.Instance.intValues[index];
		}

		public static long GetLong(int index) 
		{
			return EmbeddedArrays.EmbeddedDataStore.Instance.longValues[index];
		}

		public static float GetFloat(int index) 
		{
			return EmbeddedArrays.EmbeddedDataStore.Instance.floatValues[index];
		}

		public static double GetDouble(int index) 
		{
			return EmbeddedArrays.EmbeddedDataStore.Instance.doubleValues[index];
		}

		/// <summary>
		/// The memory stream is wrapped and disposed after one array is read, so each call needs
		/// the complete serialized array.
		/// </summary>
		public static Array LoadArray(byte[] data) 
		{
			using (Stream stream = StreamWrapper.ax(new MemoryStream(data)))
			{
				return EmbeddedArrays.EmbeddedDataStore.ReadArray(stream);
			}
		}

		/// <summary>
		/// Builds the manifest resource name by XORing each character with a fixed value, walking
		/// from the last character to the first.
		/// </summary>
		public static string DecodeString() 
		{
			char[] chars = "ÓÎàð".ToCharArray();
			for (int i = chars.Length; --i >= 0;)
			{
				chars[i] = (char)(chars[i] ^ 151);
			}

			return new string(chars);
		}

		private class EmbeddedDataStore
		{
			private static readonly EmbeddedArrays.ResourceNameProvider resourceNameProvider;
			internal static readonly EmbeddedArrays.EmbeddedDataStore Instance;
			internal int[] intValues;
			internal long[] longValues;
			internal float[] floatValues;
			internal double[] doubleValues;

			static EmbeddedDataStore()
			{
				resourceNameProvider = new EmbeddedArrays.ResourceNameProvider(EmbeddedArrays.DecodeString);
				Instance = new EmbeddedArrays.EmbeddedDataStore();
			}

			private EmbeddedDataStore()
			{
				// The resource name is produced through the delegate. Whatever stream comes back
				// is read fully during type initialization.
				Stream stream = StreamWrapper.ax(Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceNameProvider.Invoke()));
				this.ReadValues(stream);
			}

			/// <summary>
			/// Reads four sections in a fixed order: int, long, float, double. Each section is a
			/// masked Int32 count followed by its elements. Elements are stored from the highest
			/// index down: a count of 3 fills indices 2, 1, then 0.
			/// </summary>
			private void ReadValues(Stream stream)
			{
				int num;
				BinaryReader binaryReader = new BinaryReader(stream);
				// A section whose count is not positive reads no elements, so the next count is
				// read directly after it.
				num = binaryReader.ReadInt32() ^ 1263504838;
				if (num > 0)
				{
					intValues = new int[num];
					while ((num -= 1) >= 0)
					{
						intValues[num] = binaryReader.ReadInt32() ^ 1391229233;
					}
				}

				num = binaryReader.ReadInt32() ^ 1994799817;
				if (num > 0)
				{
					longValues = new long[num];
					while ((num -= 1) >= 0)
					{
						// The Int32 mask widens to a long, so only the low 32 bits of each value
						// are flipped.
						longValues[num] = binaryReader.ReadInt64() ^ 895485674;
					}
				}

				num = binaryReader.ReadInt32() ^ 1257768094;
				if (num > 0)
				{
					floatValues = new float[num];
					while ((num -= 1) >= 0)
					{
						// Float and double elements are read raw, without a mask.
						floatValues[num] = binaryReader.ReadSingle();
					}
				}

				num = binaryReader.ReadInt32() ^ 1099914019;
				if (num > 0)
				{
					doubleValues = new double[num];
					while ((num -= 1) >= 0)
					{
						doubleValues[num] = binaryReader.ReadDouble();
					}
				}
			}

			/// <summary>
			/// The layout is a masked Int32 length, a type name string, and a kind byte, followed
			/// by the data. Kinds 1 and 2 return byte and char arrays directly without resolving
			/// the type name.
			/// </summary>
			internal static Array ReadArray(Stream stream)
			{
				BinaryReader binaryReader = new BinaryReader(stream);
				int length = binaryReader.ReadInt32() ^ 302733380;
				string typeName = binaryReader.ReadString();
				byte kind = binaryReader.ReadByte();
				if (kind == 1)
				{
					byte[] bytes = new byte[length];
					binaryReader.Read(bytes, 0, length);
					return bytes;
				}

				if (kind == 2)
				{
					return binaryReader.ReadChars(length);
				}

				// Type.GetType is called with throwOnError set to true, so an unresolvable type
				// name throws here instead of returning null.
				Array array = Array.CreateInstance(Type.GetType(typeName, true), length);
				FillArray(kind, array, length, binaryReader);
				return array;
			}

			/// <summary>
			/// Kinds 3 through 13 each select one BinaryReader primitive read. Any other kind
			/// throws InvalidOperationException on the first element. A length of zero reads
			/// nothing and never throws.
			/// </summary>
			private static void FillArray(byte kind, Array array, int length, BinaryReader binaryReader)
			{
				for (int index = 0; index < length; index++)
				{
					object value;
					switch (kind)
					{
						case 3:
							value = binaryReader.ReadBoolean();
							break;
						case 4:
							value = binaryReader.ReadDouble();
							break;
						case 5:
							value = binaryReader.ReadInt16();
							break;
						case 6:
							value = binaryReader.ReadInt32();
							break;
						case 7:
							value = binaryReader.ReadInt64();
							break;
						case 8:
							value = binaryReader.ReadSByte();
							break;
						case 9:
							value = binaryReader.ReadSingle();
							break;
						case 10:
							value = binaryReader.ReadUInt16();
							break;
						case 11:
							value = binaryReader.ReadUInt32();
							break;
						case 12:
							value = binaryReader.ReadUInt64();
							break;
						case 13:
							value = binaryReader.ReadDecimal();
							break;
						default:
							throw new InvalidOperationException();
					}

					array.SetValue(value, index);
				}
			}
		}

		private delegate string ResourceNameProvider();
	}
}

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend 
{
	using System;
	using System.IO;
	using System.Reflection;

	/// <summary>
	/// Decodes embedded strings with a 16-byte key that is loaded once from a manifest resource.
	/// </summary>
	internal sealed class ResourceStrings 
	{
		public static string LookupString(string encoded, int key) 
		{
			return ResourceStrings.XorKeyStore.Instance.XorDecode(encoded, key);
		}

		/// <summary>
		/// Builds the key resource name by XORing each character with a fixed value.
		/// </summary>
		public static string GetResourceKey() 
		{
			char[] chars = "76;\u001C!".ToCharArray();
			for (int i = chars.Length; --i >= 0;)
			{
				chars[i] = (char)(chars[i] ^ 121);
			}

			return new string(chars);
		}

		private sealed class XorKeyStore 
		{
			private static readonly ResourceStrings.KeyNameProvider keyNameProvider;
			public static readonly ResourceStrings.XorKeyStore Instance;
			private byte[] keyBytes;

			static XorKeyStore() 
			{
				keyNameProvider = new ResourceStrings.KeyNameProvider(ResourceStrings.GetResourceKey);
				Instance = new ResourceStrings.XorKeyStore();
			}

			/// <summary>
			/// Only the first 16 bytes are read. If the resource is missing, keyBytes stays null
			/// and every later XorDecode call throws.
			/// </summary>
			private XorKeyStore() 
			{
				Stream stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(keyNameProvider.Invoke());
				if (stream != null)
				{
					this.keyBytes = new byte[16];
					stream.Read(this.keyBytes, 0, this.keyBytes.Length);
				}
			}

			/// <summary>
			/// Every character is XORed with the same mask, keyBytes[key &amp; 15] | key. For key
			/// 57946, key &amp; 15 is 10, so the mask is keyBytes[10] | 57946. Decoding keeps the
			/// string's length, and an empty input returns an empty string.
			/// </summary>
			public string XorDecode(string encoded, int key) 
			{
				int num = encoded.Length;
				char[] array = encoded.ToCharArray();
				while ((num -= 1) >= 0)
				{
					array[num] = (char)(array[num] ^ (this.keyBytes[key & 15] | key));
				}

				return new string(array);
			}
		}

		private delegate string KeyNameProvider();
	}
}
