/*
 * Turns a chart's plot configs and axis options into coordinate system definitions, each holding
 * plot definitions and axis definitions. The set is built the first time
 * _coordinateSystemDefinitions is read and then cached. Plots are first grouped under the axes
 * that list them, or one group per plot when there are no axes. Each group's plot definition is
 * then found or built and placed in a coordinate system matched by type and alignment. Its axes
 * are attached, and the first X and Y axis options, or empty axes, fill in when a plot lacks
 * either. If nothing is produced, a single "value" plot with both default axes is built; views
 * come from the supplied factory or a default coordinate systems view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using System.Text.Json;
	using GrapeCity.DataVisualization.Options;
	using Orientation = GrapeCity.DataVisualization.Chart.Orientation;

	internal abstract class ChartLayoutBase<T> : PlotDefinitionBase<T>, ICoordinateLayoutDefinition, IPlotAreaDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
		where T : IPluginHost, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
	{
		/// <summary>
		/// The first X-type entry of the constructor's axis list, or an empty X axis when there is
		/// none; given to any plot left without an X axis.
		/// </summary>
		private readonly IAxis2 defaultPrimaryAxis;
		private readonly IAxis2 defaultSecondaryAxis;
		/// <summary>
		/// Cache for _coordinateSystemDefinitions; null until the first read, and nothing here
		/// resets it.
		/// </summary>
		private List<ICoordinateSystemDefinition> coordinateSystemDefinitions;
		/// <summary>
		/// May be null, in which case _createView uses the default view.
		/// </summary>
		protected readonly PlotViewFactory2<ICoordinateLayoutDefinition> viewFactory;
		public ChartLayoutBase(T definition, List<PlotConfig3> plotOptions, List<IAxis2> axisOptions, PlotViewFactory2<ICoordinateLayoutDefinition> factory) : base(definition, plotOptions)
		{
			_axisOptions = axisOptions;
			viewFactory = factory;
			// These calls read _axisOptions, so it must be assigned above them.
			defaultPrimaryAxis = GetDefaultPrimaryAxis(_axisOptions);
			defaultSecondaryAxis = GetDefaultSecondaryAxis(_axisOptions);
		}

		/// <summary>
		/// Groups each plot with the axes that list it by name, in order of first mention. For
		/// example, axis A listing p1 and p2 plus axis B listing p1 gives p1 with [A, B] and p2
		/// with [A]. When axes exist, plots no axis names are left out, and names with no matching
		/// plot are skipped.
		/// </summary>
		protected List<IPlotLayoutInfo> GroupPlotsByOption(List<PlotConfig3> plots, List<IAxis2> axes)
		{
			List<IPlotLayoutInfo> result = new List<IPlotLayoutInfo>();
			Dictionary<string, IPlotLayoutInfo> groups;
			if (axes.Count > 0)
			{
				groups = new Dictionary<string, IPlotLayoutInfo>();
				foreach (var axis in axes)
				{
					if (axis != null && axis.plots != null)
					{
						foreach (var plotName in axis.plots)
						{
							if (!ChartGeometryHelper.DictionaryContainsKey<string>(groups, plotName))
							{
								// With duplicate plot names, the first match wins.
								var plot = HashHelper._find<PlotConfig3>(plots, p => p.name == plotName);
								if (plot != null)
								{
									var plotAxes = new List<IAxis2>();
									DictionaryExtensions.@set<string, IPlotLayoutInfo>(groups, plotName, new PlotGroup(plot, plotAxes));
									ArrayExtensions.Append(result, DictionaryExtensions.@get<string, IPlotLayoutInfo>(groups, plotName));
								}
							}
							// Checked again because no group is created when no plot has this
							// name.
							if (ChartGeometryHelper.DictionaryContainsKey<string>(groups, plotName))
							{
								var groupAxes = DictionaryExtensions.@get<string, IPlotLayoutInfo>(groups, plotName)._axisOptions;
								// Stops an axis that lists the same plot twice from being attached
								// twice.
								if (ArrayExtensions.indexOf(groupAxes, axis) == -1)
								{
									ArrayExtensions.Append(groupAxes, axis);
								}
							}
						}
					}
				}
			}
			else
			{
				// With no axes, every plot gets an empty axis list, so the default X and Y axes
				// are filled in later.
				foreach (var plot in plots)
				{
					var plotAxes = new List<IAxis2>();
					ArrayExtensions.Append(result, new PlotGroup(plot, plotAxes));
				}
			}
			return result;
		}

		private List<ICoordinateSystemDefinition> BuildCoordinateSystemDefinitions(List<PlotConfig3> plots, List<IAxis2> axes)
		{
			var result = new List<ICoordinateSystemDefinition>();
			List<IPlotLayoutInfo> groups = GroupPlotsByOption(plots, axes);
			IAxis2 primaryAxis = defaultPrimaryAxis;
			IAxis2 secondaryAxis = defaultSecondaryAxis;
			foreach (var group in groups)
			{
				// Reuses a definition already built for the same config object, compared by
				// reference.
				IPlotDefinition plot = FindPlotDefinition(group._plotOption, result);
				if (plot == null)
				{
					// Returns null for a config with no type, and such a group is skipped
					// entirely.
					plot = BuildPlotDefinition(group._plotOption, result);
				}
				if (plot != null)
				{
					// Plots share a coordinate system when its type and both alignments match.
					ICoordinateSystemDefinition coordinateSystem = FindCoordinateSystemDefinition(plot, result);
					if (coordinateSystem == null)
					{
						coordinateSystem = BuildCoordinateSystemDefinition(plot._getCoordinateSystemType(), plot._plotConfigOption.hAlign, plot._plotConfigOption.vAlign);
						if (coordinateSystem != null)
						{
							ArrayExtensions.Append(result, coordinateSystem);
						}
					}
					if (coordinateSystem != null)
					{
						ArrayExtensions.Append(coordinateSystem._plotDefinitions, plot);
						plot.coordinateSystemDefinition = coordinateSystem;
						foreach (var axis in group._axisOptions)
						{
							// An axis definition is shared when the same option and orientation
							// already exist in this coordinate system; it is added there only
							// once.
							ILayoutContext axisDefinition = FindAxisDefinition(coordinateSystem, plot, axis);
							if (axisDefinition == null)
							{
								axisDefinition = BuildAxisDefinition(coordinateSystem, plot, axis);
							}
							if (axisDefinition != null)
							{
								if (ArrayExtensions.indexOf(coordinateSystem._axisDefinitions, axisDefinition) == -1)
								{
									ArrayExtensions.Append(coordinateSystem._axisDefinitions, axisDefinition);
								}
								ArrayExtensions.Append(plot._axisOptions, axis);
							}
						}
						// If none of the plot's axes is an X axis, the default primary axis is
						// attached.
						if (!ArrayExtensions.AnyMatches(plot._axisOptions, x => x.type == AxisType.X))
						{
							var primaryDefinition = FindAxisDefinition(coordinateSystem, plot, primaryAxis);
							if (primaryDefinition == null)
							{
								primaryDefinition = BuildAxisDefinition(coordinateSystem, plot, primaryAxis);
							}
							if (primaryDefinition != null)
							{
								if (ArrayExtensions.indexOf(coordinateSystem._axisDefinitions, primaryDefinition) == -1)
								{
									ArrayExtensions.Append(coordinateSystem._axisDefinitions, primaryDefinition);
								}
								ArrayExtensions.Append(plot._axisOptions, primaryAxis);
							}
						}
						// The same check for Y, using the default secondary axis.
						if (!ArrayExtensions.AnyMatches(plot._axisOptions, x => x.type == AxisType.Y))
						{
							var secondaryDefinition = FindAxisDefinition(coordinateSystem, plot, secondaryAxis);
							if (secondaryDefinition == null)
							{
								secondaryDefinition = BuildAxisDefinition(coordinateSystem, plot, secondaryAxis);
							}
							if (secondaryDefinition != null)
							{
								if (ArrayExtensions.indexOf(coordinateSystem._axisDefinitions, secondaryDefinition) == -1)
								{
									ArrayExtensions.Append(coordinateSystem._axisDefinitions, secondaryDefinition);
								}
								ArrayExtensions.Append(plot._axisOptions, secondaryAxis);
							}
						}
					}
				}
			}
			// Reached when nothing was built, such as with no plots or only untyped ones.
			if (result.Count <= 0)
			{
				var option = new PlotDefinition(default(JsonElement?), default(bool?));
				option.type = "value";
				// An empty list is passed, so no earlier coordinate system is consulted.
				IPlotDefinition plot = BuildPlotDefinition(option, new List<ICoordinateSystemDefinition>());
				// If the plot cannot be built, the type falls back to a string looked up from
				// resources.
				string coordinateSystemType = plot != null ? plot._getCoordinateSystemType() : ResourceStrings.LookupString("", 61104);
				HAlign? hAlign = plot != null ? plot._plotConfigOption.hAlign : null;
				VAlign? vAlign = plot != null ? plot._plotConfigOption.vAlign : null;
				ICoordinateSystemDefinition coordinateSystem = BuildCoordinateSystemDefinition(coordinateSystemType, hAlign, vAlign);
				if (coordinateSystem != null)
				{
					ArrayExtensions.Append(result, coordinateSystem);
					if (plot != null)
					{
						ArrayExtensions.Append(coordinateSystem._plotDefinitions, plot);
						plot.coordinateSystemDefinition = coordinateSystem;
						ILayoutContext axisDefinition = BuildAxisDefinition(coordinateSystem, plot, primaryAxis);
						if (axisDefinition != null)
						{
							ArrayExtensions.Append(coordinateSystem._axisDefinitions, axisDefinition);
							ArrayExtensions.Append(plot._axisOptions, primaryAxis);
						}
						axisDefinition = BuildAxisDefinition(coordinateSystem, plot, secondaryAxis);
						if (axisDefinition != null)
						{
							ArrayExtensions.Append(coordinateSystem._axisDefinitions, axisDefinition);
							ArrayExtensions.Append(plot._axisOptions, secondaryAxis);
						}
					}
				}
			}
			return result;
		}

		/// <summary>
		/// Uses the built-in axis builders with the axis's own plugins; a null result makes callers
		/// skip the axis.
		/// </summary>
		private ILayoutContext BuildAxisDefinition(ICoordinateSystemDefinition coordinateSystem, IPlotDefinition plot, IAxis2 axis)
		{
			return DefaultAxisBuilders._defaultBuildInAxisDefinitionBuilders()._axisDefinition(coordinateSystem, plot, axis, axis.plugins);
		}

		/// <summary>
		/// Builds nothing unless option.type is set, passing the chart config's plugins and the
		/// plugin collection to the built-in plot builders.
		/// </summary>
		private IPlotDefinition BuildPlotDefinition(PlotConfig3 option, List<ICoordinateSystemDefinition> coordinateSystems)
		{
			if (option.type != null)
			{
				return PlotDefinitionBuilders._buildInPlotDefinitionBuilders()._findPlotDefinition(this, option, coordinateSystems, _getDvConfigOption().plugins, _pluginCollection);
			}
			return null;
		}

		/// <summary>
		/// Returns the first X-type axis in list order, else a fresh empty X axis.
		/// </summary>
		private IAxis2 GetDefaultPrimaryAxis(List<IAxis2> axes)
		{
			var matches = ArrayExtensions.filter(axes, x => x.type == AxisType.X);
			if (matches.Count > 0)
			{
				return ArrayExtensions.Get(matches, 0);
			}
			return EmptyAxisFactory._buildEmptyAxis(AxisType.X);
		}

		private IAxis2 GetDefaultSecondaryAxis(List<IAxis2> axes)
		{
			var matches = ArrayExtensions.filter(axes, x => x.type == AxisType.Y);
			if (matches.Count > 0)
			{
				return ArrayExtensions.Get(matches, 0);
			}
			return EmptyAxisFactory._buildEmptyAxis(AxisType.Y);
		}

		/// <summary>
		/// Builds through the built-in coordinate system builders, using the plot area's plugins.
		/// </summary>
		private ICoordinateSystemDefinition BuildCoordinateSystemDefinition(string type, HAlign? hAlign, VAlign? vAlign)
		{
			return CoordinateSystemBuilderRegistry._defaultBuildInCoordinateSystemBuilders()._coordinateSystemDefinition(this, type, hAlign, vAlign, _getPlotAreaOption().plugins, _pluginCollection);
		}

		private IPlotDefinition FindPlotDefinition(PlotConfig3 option, List<ICoordinateSystemDefinition> coordinateSystems)
		{
			foreach (var coordinateSystem in coordinateSystems)
			{
				foreach (var plot in coordinateSystem._plotDefinitions)
				{
					if ((object)plot._plotOption == (object)option)
					{
						return plot;
					}
				}
			}
			return null;
		}

		/// <summary>
		/// Two null alignments compare equal, so plots without alignment share a coordinate system
		/// of the same type.
		/// </summary>
		private ICoordinateSystemDefinition FindCoordinateSystemDefinition(IPlotDefinition plot, List<ICoordinateSystemDefinition> coordinateSystems)
		{
			foreach (var coordinateSystem in coordinateSystems)
			{
				if (coordinateSystem._getType() == plot._getCoordinateSystemType())
				{
					var plotHAlign = plot._plotConfigOption.hAlign;
					var systemHAlign = coordinateSystem._hAlign;
					if (systemHAlign == plotHAlign)
					{
						var systemVAlign = coordinateSystem._vAlign;
						var plotVAlign = plot._plotConfigOption.vAlign;
						if (systemVAlign == plotVAlign)
						{
							return coordinateSystem;
						}
					}
				}
			}
			return null;
		}

		private ILayoutContext FindAxisDefinition(ICoordinateSystemDefinition coordinateSystem, IPlotDefinition plot, IAxis2 axis)
		{
			// An X axis is horizontal and any other type is vertical; swapAxes flips this, so an X
			// axis on a swapped plot is vertical.
			Orientation orientation = plot._plotConfigOption.swapAxes ? axis.type == AxisType.X ? Orientation.Vertical : Orientation.Horizontal : axis.type == AxisType.X ? Orientation.Horizontal : Orientation.Vertical;
			foreach (var axisDefinition in coordinateSystem._axisDefinitions)
			{
				if ((object)axisDefinition._option == (object)axis && axisDefinition._orientation == orientation)
				{
					return axisDefinition;
				}
			}
			return null;
		}

		public List<IAxis2> _axisOptions { get; private set; }

		/// <summary>
		/// Built from _plotOptions and _axisOptions on first access; later edits to those lists are
		/// not seen.
		/// </summary>
		public List<ICoordinateSystemDefinition> _coordinateSystemDefinitions
		{
			get
			{
				if (coordinateSystemDefinitions == null)
				{
					coordinateSystemDefinitions = BuildCoordinateSystemDefinitions(_plotOptions, _axisOptions);
				}
				return coordinateSystemDefinitions;
			}
		}

		/// <summary>
		/// Reading _coordinateSystemDefinitions here triggers the build if needed; plots are
		/// visited in coordinate system order, then in the order they were added.
		/// </summary>
		public override void _traversePlotDefinition(PluginAction<IPlotDefinition> action)
		{
			foreach (var coordinateSystem in _coordinateSystemDefinitions)
			{
				foreach (var plot in coordinateSystem._plotDefinitions)
				{
					action(plot);
				}
			}
		}

		public override IPlotAreaView _createView(ILayoutRootView rootView)
		{
			if (viewFactory != null)
			{
				return viewFactory(rootView, this);
			}
			return new CoordinateSystemsView<ILayoutRootView, ICoordinateLayoutDefinition>(rootView, this);
		}
	}
}
