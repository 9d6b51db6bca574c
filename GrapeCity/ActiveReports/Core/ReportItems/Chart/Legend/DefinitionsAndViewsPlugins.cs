/*
 * Registers chart coordinate-system plugins and pairs some of them with view builders and views.
 * Each plugin answers queryInterface for two interface names and exposes a name, type and
 * priority. It builds a definition only when the requested type string equals its own literal, and
 * returns null for any other type. MirrorTextCategoriesDefinition and CartesianPolygonalDefinition
 * hand their base class a shared view builder, and that builder creates the matching view. The
 * views narrow the base axis list by direction flag and supply a layout policy. Every plugin and
 * builder used here is one static readonly instance that holds nothing beyond what its constructor
 * sets.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /// <summary>
    /// Plugin registered under the type key "MirrorXy"; a request for that key yields a
    /// MirrorPolygonalLayout definition.
    /// </summary>
    internal class ForwardFilterPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public string name { get; private set; }
        public string type { get; private set; }
        
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // C# string inequality is ordinal and case-sensitive, so "coordinatesystem" or any
            // other name yields null; only the two exact names return this instance.
            if (interfaceName != "ICoordinateSystemPlugin" && interfaceName != "CoordinateSystem") return null;
            return this;
        }

        public double priority { get; private set; }

        public ForwardFilterPlugin()
        {
            this.name = "MirrorXy";
            this.type = "MirrorXy";
            // Priority is read from the embedded table at index 24, the same entry the other
            // plugins here use, except CartesianPolygonalPlugin.
            this.priority = EmbeddedArrays.GetDouble(24);
        }
        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition area, string type, HAlign? alignX, VAlign? alignY)
        {
            // The type argument, not this.type, decides the match; any other string, including
            // null, falls through to null.
            if(type == "MirrorXy")
                return new MirrorPolygonalLayout(area, alignX, alignY);
            return null;
        }
        /// <summary>
        /// Created once when the type is initialised; the private setters mean name, type and
        /// priority cannot change after construction.
        /// </summary>
        public static readonly ForwardFilterPlugin _defaultPlugin = new ForwardFilterPlugin();
    }
    /// <summary>
    /// Polar view whose axis list is narrowed to the requested direction.
    /// </summary>
    internal class ForwardFilterView : PolarCoordinateSystemView<IPlotAreaView> {
        public ForwardFilterView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition) : base(plotArea, definition) { }
        /// <summary>
        /// Returns a new cxl on each call, so no layout-policy instance is shared between views.
        /// </summary>
        protected override ICoordinateSystemLayoutPolicy __n7097acaff887f30a1ada2cdc() {
            return new cxl();
        }
        /// <summary>
        /// Takes the base result and keeps an axis only when _getIsForwardDirection() equals
        /// isForwarded under lifted nullable equality. For example, with isForwarded true, an axis
        /// reporting false is dropped; a null argument keeps only axes whose flag is also null.
        /// </summary>
        protected override List<IAxisView> FilterAxisViews(ILayoutContext data, bool? isForwarded) {
            return ArrayExtensions.filter<IAxisView>(base.FilterAxisViews(data, isForwarded), axis => axis._getIsForwardDirection() == isForwarded);
        }
    }
    /// <summary>
    /// Stateless factory; each call wraps the given plot area and definition in a new
    /// ForwardFilterView.
    /// </summary>
    internal class ForwardFilterViewBuilder : ICoordinateSystemViewBuilder
    {
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition)
        {
            return new ForwardFilterView(plotArea, definition);
        }
        public static readonly ForwardFilterViewBuilder _viewBuilder = new ForwardFilterViewBuilder();
    }
    /// <summary>
    /// Plugin registered under "ReverseXy"; for that type it builds an aok, passing null as the
    /// last argument.
    /// </summary>
    internal class FilteredSeriesPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public string name { get; private set; }
        public string type { get; private set; }
        
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName != "ICoordinateSystemPlugin" && interfaceName != "CoordinateSystem") return null;
            return this;
        }

        public double priority { get; private set; }

        public FilteredSeriesPlugin()
        {
            this.name = "ReverseXy";
            this.type = "ReverseXy";
            this.priority = EmbeddedArrays.GetDouble(24);
        }
        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition area, string type, HAlign? alignX, VAlign? alignY)
        {
            if(type == "ReverseXy")
                return new aok(area, alignX, alignY, null);
            return null;
        }
        public static readonly FilteredSeriesPlugin _defaultPlugin = new FilteredSeriesPlugin();
    }
    /// <summary>
    /// Same axis filtering and layout policy as ForwardFilterView, but built on
    /// CoordinateSystemView rather than the polar base.
    /// </summary>
    internal class FilteredSeriesView : CoordinateSystemView<IPlotAreaView>, aom, IPolarAxesTraversal, ICartesianCoordinateSystemView, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader, IAxisViewTraverser {
        public FilteredSeriesView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition) : base(plotArea, definition) { }
        protected override ICoordinateSystemLayoutPolicy __n7097acaff887f30a1ada2cdc() {
            return new cxl();
        }
        /// <summary>
        /// Keeps base axes whose forward flag matches isForwarded exactly; an empty base list stays
        /// empty.
        /// </summary>
        protected override List<IAxisView> FilterAxisViews(ILayoutContext data, bool? isForwarded) {
            return ArrayExtensions.filter<IAxisView>(base.FilterAxisViews(data, isForwarded), axis => axis._getIsForwardDirection() == isForwarded);
        }
    }
    internal class FilteredSeriesViewBuilder : ICoordinateSystemViewBuilder
    {
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition)
        {
            return new FilteredSeriesView(plotArea, definition);
        }
        public static readonly FilteredSeriesViewBuilder _viewBuilder = new FilteredSeriesViewBuilder();
    }
    /// <summary>
    /// Definition tagged "MirrorTextCategories" that hands its base the shared
    /// MirrorTextCategoriesViewBuilder, which ties this definition to MirrorTextCategoriesView.
    /// </summary>
    internal class MirrorTextCategoriesDefinition : ChartElementBase3 {
        public const string _type = "MirrorTextCategories";
        
        public MirrorTextCategoriesDefinition(ICoordinateLayoutDefinition area, HAlign? alignX, VAlign? alignY) : base(area, _type, alignX, alignY, MirrorTextCategoriesViewBuilder._viewBuilder) { }
    }
    /// <summary>
    /// Plugin that answers "MirrorTextCategories" with a MirrorTextCategoriesDefinition; name and
    /// type hold the same literal.
    /// </summary>
    internal class MirrorTextCategoriesPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public string name { get; private set; }
        public string type { get; private set; }
        
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName != "ICoordinateSystemPlugin" && interfaceName != "CoordinateSystem") return null;
            return this;
        }

        public double priority { get; private set; }

        public MirrorTextCategoriesPlugin()
        {
            this.name = "MirrorTextCategories";
            this.type = "MirrorTextCategories";
            this.priority = EmbeddedArrays.GetDouble(24);
        }
        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition area, string type, HAlign? alignX, VAlign? alignY)
        {
            if(type == "MirrorTextCategories")
                return new MirrorTextCategoriesDefinition(area, alignX, alignY);
            return null;
        }
        public static readonly MirrorTextCategoriesPlugin _defaultPlugin = new MirrorTextCategoriesPlugin();
    }
    /// <summary>
    /// Cartesian view with no overrides; all layout and axis behaviour comes from
    /// CartesianSystemView.
    /// </summary>
    internal class MirrorTextCategoriesView : CartesianSystemView<IPlotAreaView>, aos, ICartesianSystemContainer, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader, IAxisViewTraverser {
        public MirrorTextCategoriesView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition) : base(plotArea, definition) { }
    }
    internal class MirrorTextCategoriesViewBuilder : ICoordinateSystemViewBuilder
    {
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition)
        {
            return new MirrorTextCategoriesView(plotArea, definition);
        }
        public static readonly MirrorTextCategoriesViewBuilder _viewBuilder = new MirrorTextCategoriesViewBuilder();
    }
    /// <summary>
    /// Despite its class name, this plugin registers under "ReverseTextCategories" and builds an
    /// aov for that key.
    /// </summary>
    internal class MirrorXyPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public string name { get; private set; }
        public string type { get; private set; }
        
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName != "ICoordinateSystemPlugin" && interfaceName != "CoordinateSystem") return null;
            return this;
        }

        public double priority { get; private set; }

        public MirrorXyPlugin()
        {
            this.name = "ReverseTextCategories";
            this.type = "ReverseTextCategories";
            this.priority = EmbeddedArrays.GetDouble(24);
        }
        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition area, string type, HAlign? alignX, VAlign? alignY)
        {
            if(type == "ReverseTextCategories")
                return new aov(area, alignX, alignY, null);
            return null;
        }
        public static readonly MirrorXyPlugin _defaultPlugin = new MirrorXyPlugin();
    }
    /// <summary>
    /// Holds only the layout-type key "MirrorXy", the same string ForwardFilterPlugin registers and
    /// matches.
    /// </summary>
    internal class MirrorXyLayout {
        public const string _layoutType = "MirrorXy";
    }
    /// <summary>
    /// Cartesian view that swaps in MirroredCartesianLayout as its policy and filters axes by
    /// direction.
    /// </summary>
    internal class CartesianPolygonalView : CartesianCoordinateSystemView<IPlotAreaView> {
        public CartesianPolygonalView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition) : base(plotArea, definition) { }
        /// <summary>
        /// A fresh MirroredCartesianLayout is returned per call rather than the cxl policy the
        /// other views use.
        /// </summary>
        protected override ICoordinateSystemLayoutPolicy __n7097acaff887f30a1ada2cdc() {
            return new MirroredCartesianLayout();
        }
        /// <summary>
        /// Same exact-match rule as the other views: an axis survives only if its forward flag
        /// equals isForwarded, null included.
        /// </summary>
        protected override List<IAxisView> FilterAxisViews(ILayoutContext data, bool? isForwarded) {
            return ArrayExtensions.filter<IAxisView>(base.FilterAxisViews(data, isForwarded), axis => axis._getIsForwardDirection() == isForwarded);
        }
        /// <summary>
        /// Reports "Cartesian" as the layout type rather than the definition's "CartesianPolygonal"
        /// type key.
        /// </summary>
        public override string _getLayoutType() {
            return "Cartesian";
        }
    }
    internal class CartesianPolygonalViewBuilder : ICoordinateSystemViewBuilder
    {
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition)
        {
            return new CartesianPolygonalView(plotArea, definition);
        }
        public static readonly CartesianPolygonalViewBuilder _viewBuilder = new CartesianPolygonalViewBuilder();
    }
    /// <summary>
    /// Definition typed "CartesianPolygonal" whose base receives the shared
    /// CartesianPolygonalViewBuilder, so it leads to a CartesianPolygonalView.
    /// </summary>
    internal class CartesianPolygonalDefinition : ChartElementBase3 {
        public const string _type = "CartesianPolygonal";

        public CartesianPolygonalDefinition(ICoordinateLayoutDefinition area, HAlign? alignX, VAlign? alignY) : base(area, _type, alignX, alignY, CartesianPolygonalViewBuilder._viewBuilder) { }
    }
    /// <summary>
    /// Plugin for the CartesianPolygonal coordinate system; unlike the others here, it takes its
    /// name and type from the resource table.
    /// </summary>
    internal class CartesianPolygonalPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public string name { get; private set; }
        public string type { get; private set; }
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName != "ICoordinateSystemPlugin" && interfaceName != "CoordinateSystem") return null;
            return this;
        }

        public double priority { get; private set; }

        public CartesianPolygonalPlugin()
        {
            // Name and type come from the same resource lookup, so the two properties hold equal
            // strings.
            this.name = ResourceStrings.LookupString("", 58709);
            this.type = ResourceStrings.LookupString("", 58709);
            // Priority uses table index 1, unlike the index 24 that the other plugins here share.
            this.priority = EmbeddedArrays.GetDouble(1);
        }
        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition area, string type, HAlign? alignX, VAlign? alignY)
        {
            // The match compares against the literal "CartesianPolygonal" rather than the
            // looked-up type property.
            if(type == "CartesianPolygonal")
            return new CartesianPolygonalDefinition(area, alignX, alignY);
            return null;
        }
        public static readonly CartesianPolygonalPlugin _defaultPlugin = new CartesianPolygonalPlugin();
    }
}
