/*
 * Turns paired X and Y point lists into step-shaped paths, runs chart data source transforms
 * through a lazily created plugin resolver, and packs series values into a data set.
 * SegmentedSeriesData does all its work in _init, which its constructor calls. Each pair of
 * neighbouring points becomes its own segment of corner points, and the same corners are chained
 * into one flat path. DataSourceTransforms applies every resolved transformer plugin to every
 * requested transform, in nested order. DataBuilder2 is a standalone factory.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SegmentedSeriesData : IShapeData, IPointData, ISegmentedPathData
	{
		/// <summary>
		/// Read together with _type by _init to choose the corner layout; set once in the
		/// constructor.
		/// </summary>
		protected readonly bool Stepped;

		/// <summary>
		/// Flat path: all segment corners joined end to end, with each shared point kept once.
		/// Exposed through _xs and _ys.
		/// </summary>
		protected List<double> FlatXs;

		protected List<double> FlatYs;

		/// <summary>
		/// One inner list per neighbouring point pair; an index in SegmentXs matches the same index
		/// in SegmentYs.
		/// </summary>
		protected List<List<double>> SegmentXs;

		protected List<List<double>> SegmentYs;

		private List<double> __originXs;

		private List<double> __originYs;

		private string __type;

		public List<double> _originXs
		{
			get
			{
				return __originXs;
			}
			private set
			{
				__originXs = value;
			}
		}

		public List<double> _originYs
		{
			get
			{
				return __originYs;
			}
			private set
			{
				__originYs = value;
			}
		}

		public string _type
		{
			get
			{
				return __type;
			}
			private set
			{
				__type = value;
			}
		}

		public List<double> _xs => FlatXs;

		public List<double> _ys => FlatYs;

		public List<List<double>> _getSegmentXs()
		{
			return SegmentXs;
		}

		public List<List<double>> _getSegmentYs()
		{
			return SegmentYs;
		}

		/// <summary>
		/// Counts only indexes present in both lists, so a length mismatch never reports a segment
		/// that lacks its partner.
		/// </summary>
		public double _getSegmentCount()
		{
			return Math.Min(SegmentXs.Count, SegmentYs.Count);
		}

		/// <summary>
		/// True when both the X and Y segments hold no points, such as the single segment built
		/// from empty origin lists.
		/// </summary>
		public bool _isEmpty()
		{
			return SegmentXs.every((List<double> a) => a.Count == 0) && SegmentYs.every((List<double> a) => a.Count == 0);
		}

		/// <summary>
		/// The origin lists are kept by reference, not copied.
		/// </summary>
		public SegmentedSeriesData(List<double> originXs, List<double> originYs, string type, bool stepped)
		{
			_originXs = originXs;
			_originYs = originYs;
			_type = type;
			Stepped = stepped;
			// The output lists must exist before _init runs, since it appends into them.
			SegmentXs = new List<List<double>>();
			SegmentYs = new List<List<double>>();
			FlatXs = new List<double>();
			FlatYs = new List<double>();
			// Because _init is virtual and called here, an override runs before any derived
			// constructor body, so it may rely only on the fields set above.
			_init();
		}

		protected virtual void _init()
		{
			// Points are paired by index, and any extra values in the longer list are ignored.
			int num = Math.Min(_originXs.Count, _originYs.Count);
			// With zero or one point there is no step to draw. The origin lists become a single
			// segment, and the flat lists refer to those same list objects.
			if (num < 2)
			{
				SegmentXs.Append(new List<double>[1] { _originXs });
				SegmentYs.Append(new List<double>[1] { _originYs });
				FlatXs = _originXs;
				FlatYs = _originYs;
				return;
			}
			// Horizontal-then-vertical step: each segment is (x[i],y[i]), (x[i+1],y[i]),
			// (x[i+1],y[i+1]). For points (0,1), (2,3), (5,4) the segments are X [0,2,2] Y [1,1,3]
			// and X [2,5,5] Y [3,3,4].
			if ((Stepped && _type == "step") || (!Stepped && _type == "step"))
			{
				for (int i = 0; i < num - 1; i++)
				{
					List<double> list = new List<double>();
					List<double> list2 = new List<double>();
					list.Append(new double[1] { _originXs.Get<double>(i) });
					list.Append(new double[1] { _originXs.Get<double>(i + 1) });
					list.Append(new double[1] { _originXs.Get<double>(i + 1) });
					list2.Append(new double[1] { _originYs.Get<double>(i) });
					list2.Append(new double[1] { _originYs.Get<double>(i) });
					list2.Append(new double[1] { _originYs.Get<double>(i + 1) });
					SegmentXs.Append(new List<double>[1] { list });
					SegmentYs.Append(new List<double>[1] { list2 });
					// Each segment after the first starts at the previous segment's end point, so
					// its first corner is skipped. The example above flattens to X [0,2,2,5,5] and
					// Y [1,1,3,3,4].
					if (i != 0)
					{
						FlatXs.Append(list.slice<double>(1).toArray<double>());
						FlatYs.Append(list2.slice<double>(1).toArray<double>());
					}
					else
					{
						FlatXs.Append(list.toArray<double>());
						FlatYs.Append(list2.toArray<double>());
					}
				}
				return;
			}
			if ((Stepped && _type == "step") || (!Stepped && _type == "step"))
			{
				for (int n = 0; n < num - 1; n++)
				{
					List<double> list7 = new List<double>();
					List<double> list8 = new List<double>();
					list7.Append(new double[1] { _originXs.Get<double>(n) });
					list7.Append(new double[1] { _originXs.Get<double>(n) });
					list7.Append(new double[1] { _originXs.Get<double>(n + 1) });
					list8.Append(new double[1] { _originYs.Get<double>(n) });
					list8.Append(new double[1] { _originYs.Get<double>(n + 1) });
					list8.Append(new double[1] { _originYs.Get<double>(n + 1) });
					SegmentXs.Append(new List<double>[1] { list7 });
					SegmentYs.Append(new List<double>[1] { list8 });
					if (n != 0)
					{
						FlatXs.Append(list7.slice<double>(1).toArray<double>());
						FlatYs.Append(list8.slice<double>(1).toArray<double>());
					}
					else
					{
						FlatXs.Append(list7.toArray<double>());
						FlatYs.Append(list8.toArray<double>());
					}
				}
				return;
			}
			if (Stepped && _type == "step")
			{
				for (int j = 0; j < num - 1; j++)
				{
					double num2 = _originYs.Get<double>(j) + (_originYs.Get<double>(j + 1) - _originYs.Get<double>(j)) / 2.0;
					List<double> list3 = new List<double>();
					List<double> list4 = new List<double>();
					list3.Append(new double[1] { _originXs.Get<double>(j) });
					list4.Append(new double[1] { _originYs.Get<double>(j) });
					list3.Append(new double[1] { _originXs.Get<double>(j) });
					list4.Append(new double[1] { num2 });
					list3.Append(new double[1] { _originXs.Get<double>(j + 1) });
					list4.Append(new double[1] { num2 });
					list3.Append(new double[1] { _originXs.Get<double>(j + 1) });
					list4.Append(new double[1] { _originYs.Get<double>(j + 1) });
					SegmentXs.Append(new List<double>[1] { list3 });
					SegmentYs.Append(new List<double>[1] { list4 });
					if (j != 0)
					{
						FlatXs.Append(list3.slice<double>(1).toArray<double>());
						FlatYs.Append(list4.slice<double>(1).toArray<double>());
					}
					else
					{
						FlatXs.Append(list3.toArray<double>());
						FlatYs.Append(list4.toArray<double>());
					}
				}
				return;
			}
			// Step with the vertical rise at the X midpoint, giving four corners per segment. For
			// (0,1) and (4,3) the midpoint is 0 + (4-0)/2 = 2, which gives X [0,2,2,4] and Y
			// [1,1,3,3]. When there are two or more points, any other combination of type and flag
			// adds nothing, so the segment and flat lists stay empty.
			if (!Stepped && _type == "stepX")
			{
				for (int k = 0; k < num - 1; k++)
				{
					double num3 = _originXs.Get<double>(k) + (_originXs.Get<double>(k + 1) - _originXs.Get<double>(k)) / 2.0;
					List<double> list5 = new List<double>();
					List<double> list6 = new List<double>();
					list5.Append(new double[1] { _originXs.Get<double>(k) });
					list6.Append(new double[1] { _originYs.Get<double>(k) });
					list5.Append(new double[1] { num3 });
					list6.Append(new double[1] { _originYs.Get<double>(k) });
					list5.Append(new double[1] { num3 });
					list6.Append(new double[1] { _originYs.Get<double>(k + 1) });
					list5.Append(new double[1] { _originXs.Get<double>(k + 1) });
					list6.Append(new double[1] { _originYs.Get<double>(k + 1) });
					SegmentXs.Append(new List<double>[1] { list5 });
					SegmentYs.Append(new List<double>[1] { list6 });
					// As in the first layout, later segments drop their first corner, because it
					// repeats the previous segment's end point.
					if (k != 0)
					{
						FlatXs.Append(list5.slice<double>(1).toArray<double>());
						FlatYs.Append(list6.slice<double>(1).toArray<double>());
					}
					else
					{
						FlatXs.Append(list5.toArray<double>());
						FlatYs.Append(list6.toArray<double>());
					}
				}
			}
		}
	}
	internal class DataSourceTransforms : PluginModelResolver<IViewTransformer>
	{
		/// <summary>
		/// Shared instance, created on first request.
		/// </summary>
		private static DataSourceTransforms __instance;

		public const string _pluginType = "DataSourceTransform";

		/// <summary>
		/// The synchronized attribute locks the whole method, so concurrent first calls build only
		/// one instance.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static DataSourceTransforms _buildInDataSourceTransforms()
		{
			if (__instance == null)
			{
				// Starts with no built-in transformers; the ones that run come from ResolveOptions
				// on each call.
				__instance = new DataSourceTransforms(new List<IViewTransformer>());
			}
			return __instance;
		}

		private DataSourceTransforms(List<IViewTransformer> items)
			: base(items, "DataSourceTransform_Chart")
		{
		}

		protected override IViewTransformer CreateModel(IPluginInfo inst)
		{
			// Plugin entries that do not implement IViewTransformer map to null instead of
			// throwing.
			if (!(inst is IViewTransformer))
			{
				return null;
			}
			return (IViewTransformer)inst;
		}

		public void _transformDataSources(IDataSourceCollection source, List<ITransform> transforms, IDateParser dateParser, List<IPlugin> plugins, PluginRegistry registry = null)
		{
			List<IDataSource2> dataSources = source._getDataSources();
			// Nothing runs when there are no data sources or no transforms.
			if (dataSources == null || dataSources.Count <= 0 || transforms == null || transforms.Count <= 0)
			{
				return;
			}
			List<OrderedOption<IViewTransformer>> options = ResolveOptions(plugins, registry);
			// Each transform passes through every resolved transformer, in the resolved order,
			// before the next transform starts. The transformers work on the source collection
			// passed in, and nothing is returned.
			foreach (ITransform transform in transforms)
			{
				foreach (OrderedOption<IViewTransformer> option in options)
				{
					option.Item.transform(source, transform, dateParser, registry);
				}
			}
		}
	}
	internal class DataBuilder2
	{
		public static IDataSet _buildData(string name, List<object> values, List<string> dateFormats)
		{
			// Created with no JSON element and no flag, then filled in. The values and formats
			// lists are stored by reference.
			IDataSet result = new DataSeriesOptions(default(JsonElement?), default(bool?));
			result.Name = name;
			result.values = values;
			result.dateFormats = dateFormats;
			return result;
		}
	}
}
