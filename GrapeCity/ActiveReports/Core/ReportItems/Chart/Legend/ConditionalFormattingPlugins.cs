/*
 * Supplies built-in plugins for chart conditional formatting and for the xy coordinate system.
 * Each plugin answers queryInterface for its builder interface and IPluginInfo. Each one builds
 * its product only when the rule type or kind string matches exactly, and returns null otherwise.
 * A matching rule creates a RuleBuilderBase subclass, which picks a target view for each action
 * through CreateTarget and an applier through CreateApplier. For overlays, the applier splits
 * property writes between the view and an optional highlight observer. Formula expressions are
 * compiled by the shared DefaultBuilderFactory and kept in valueCache.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /// <summary>
    /// Plugin for rules of type "Haxis". Its name, type and priority are fixed in the constructor,
    /// and _defaultPlugin is a ready-made instance.
    /// </summary>
    internal class ValueFormattingPlugin : IConditionalFormattingRuleBuilder, IInterfaceQueryable, IPluginInfo {
        public static readonly ValueFormattingPlugin _defaultPlugin = new ValueFormattingPlugin();
        public ValueFormattingPlugin() {
            name="haxis-conditional-formatting-builder";
            type="Haxis";
            // Priority is read from EmbeddedArrays at index 1. OverlayFormattingPlugin uses the
            // same index, while CoordinateSystemDefinitionPlugin uses index 0.
            priority=EmbeddedArrays.GetDouble(1);
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        /// <summary>
        /// A null rule, or any type other than exactly "Haxis" (case-sensitive), returns null,
        /// meaning this builder does not handle the rule.
        /// </summary>
        public IConditionalFormattingRule buildConditionalFormattingRule(IRule rule, List<IPlugin> plugins, PluginRegistry registry) {
            if(rule!=null) {
                if(rule.type=="Haxis") {
                    return new ValueFormattingRule(rule,plugins,registry);
                }
            }
            return null;
        }

        /// <summary>
        /// Returns this object only for the two interface names compared here. Any other name,
        /// including "IInterfaceQueryable", returns null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName) {
            if(interfaceName=="IConditionalFormattingRuleBuilder"||interfaceName=="IPluginInfo") {
                return this;
            }
            return null;
        }
    }
	
    internal class ValueFormattingRule : RuleBuilderBase<IAxisLabelView> {
		public ValueFormattingRule(IRule rule, List<IPlugin> plugins, PluginRegistry registry=null) : base(rule, plugins, registry) {
		}
		/// <summary>
		/// An action with no targetElement applies to the rule's target. An action naming any
		/// element other than "HAxis" gets a null target.
		/// </summary>
		protected override IAxisLabelView CreateTarget(IRuleAction action) {
            if(action.targetElement!=null) {
                if(action.targetElement!="HAxis") {
                    return null;
                }
            }
            return GetTarget();
        }
		/// <summary>
		/// Every action gets a ValueFormattingRuleBuilder, which adds nothing to RuleApplier.
		/// </summary>
		protected override IFormattingRuleApplier<IAxisLabelView> CreateApplier(IRuleAction action,List<IPlugin> plugins,PluginRegistry registry) {
            return new ValueFormattingRuleBuilder(action,plugins,registry);
        }
    }
		
    internal class ValueFormattingRuleBuilder : RuleApplier<IAxisLabelView> {
		public ValueFormattingRuleBuilder(IRuleAction action,List<IPlugin> plugins,PluginRegistry registry) : base(action,plugins,registry) {
		}
	}

    /// <summary>
    /// Applier for overlay rules that sends each property write either to the overlay view or to an
    /// optional observer.
    /// </summary>
    internal class OverlayRuleBuilder : RuleApplier<IOverlayView3> {
        private readonly IIndexer observer;

        public OverlayRuleBuilder(IRuleAction action,IIndexer observer,List<IPlugin> plugins,PluginRegistry registry) : base(action,plugins,registry) {
            this.observer=observer;
        }
				
        /// <summary>
        /// With no observer, the write is dropped.
        /// </summary>
        private void SetObserverValue(string path,object value) {
            if(observer!=null) {
                observer.Set(path,value);
            }
        }
        
		/// <summary>
		/// Paths beginning with "Fill." or "Border." go to the view, so "Fill.Color" sets the view.
		/// Every other path goes to the observer, including null, "Fill" without a dot, and
		/// "Text.Size".
		/// </summary>
		protected override void __nfbe22f8ae0cd70535fb732d4(IOverlayView3 view,string path,object value) {
            if(path!=null&&(StringUtil.startsWith(path,"Fill.")||StringUtil.startsWith(path,"Border."))) {
                view._setRuleActionPropertyValue(path,value);
            }
            else {
                SetObserverValue(path,value);
            }
        }
	}
	
    internal class OverlayFormattingRule : RuleBuilderBase<IOverlayView3> {
        /// <summary>
        /// The new modifier hides an inherited member of the same name. OverlayFormattingPlugin
        /// compares rule types against this constant.
        /// </summary>
        public new const string _conditionalFormattingRuleType="OverlayItem";
		public OverlayFormattingRule(IRule rule, List<IPlugin> plugins, PluginRegistry registry=null) : base(rule, plugins, registry) {
		}
		/// <summary>
		/// Same targeting rule as ValueFormattingRule, but the only accepted element name is
		/// "Rectangle".
		/// </summary>
		protected override IOverlayView3 CreateTarget(IRuleAction action) {
            if(action.targetElement!=null) {
                if(action.targetElement!="Rectangle") {
                    return null;
                }
            }
            return GetTarget();
        }
		/// <summary>
		/// When a target view exists, it is asked for its highlight observer. If the result is not
		/// an IIndexer, the cast yields null, and OverlayRuleBuilder then drops writes outside Fill
		/// and Border. Without a view, a plain RuleApplier is used.
		/// </summary>
		protected override IFormattingRuleApplier<IOverlayView3> CreateApplier(IRuleAction action,List<IPlugin> plugins,PluginRegistry registry) {
            var view=GetTarget();
            if(view!=null) {
                return new OverlayRuleBuilder(action,view.queryInterface("HighlightFeature.IHighlightFeatureObserver") as IIndexer,plugins,registry);
            }
            return new RuleApplier<IOverlayView3>(action,plugins,registry);
        }
		/// <summary>
		/// Looks up the compiled formula for the exact expression text in valueCache. A null lookup
		/// counts as a miss, so the text is built by the shared DefaultBuilderFactory and stored.
		/// Later calls with the same text then reuse it.
		/// </summary>
		protected override IFormulaExpression ResolveIdentity(string expression) {
            IFormulaExpression formula=valueCache._get(expression);
            if(formula!=null) {
                return formula;
            }

            formula=DefaultBuilderFactory._defaultBuilder().build(expression);
            valueCache._set(expression,formula);
            return formula;
        }
	}
	
    /// <summary>
    /// Evaluator whose value nodes read data by path: every path in the expression becomes a
    /// PathValueResolver.
    /// </summary>
    internal class NamedBuilderCache : ExpressionEvaluator {

        public NamedBuilderCache(string expression, BucketDictionary<string, IEvaluableFormula> cache) : base(expression, cache) {
        }
        protected override IValueAccessor<object> CreateValueNode(string path) {
            return new PathValueResolver(path);
        }
    }
	
    /// <summary>
    /// Single shared ExpressionBuilder, obtained through _defaultBuilder, that creates
    /// NamedBuilderCache evaluators.
    /// </summary>
    internal class DefaultBuilderFactory : ExpressionBuilder {
	    private static DefaultBuilderFactory instance;
		
		/// <summary>
		/// The type-level lock makes concurrent first calls create only one instance.
		/// </summary>
		[MethodImpl(MethodImplOptions.Synchronized)]
		public static DefaultBuilderFactory _defaultBuilder() {
            if(instance==null) {
                instance=new DefaultBuilderFactory();
            }
            return instance;
        }
		protected override IEvaluableFormula CreateEvaluator(string expression, BucketDictionary<string, IEvaluableFormula> cache) {
            return new NamedBuilderCache(expression,cache);
        }
    }

    /// <summary>
    /// Plugin for rules whose type equals OverlayFormattingRule._conditionalFormattingRuleType,
    /// "OverlayItem". Its matching and queryInterface follow ValueFormattingPlugin.
    /// </summary>
    internal class OverlayFormattingPlugin : IConditionalFormattingRuleBuilder, IInterfaceQueryable, IPluginInfo {
        public static readonly OverlayFormattingPlugin _defaultPlugin = new OverlayFormattingPlugin();
        public OverlayFormattingPlugin() {
            name="default-conditional-formatting-builder";
            type="OverlayItem";
            priority=EmbeddedArrays.GetDouble(1);
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        public IConditionalFormattingRule buildConditionalFormattingRule(IRule rule, List<IPlugin> plugins, PluginRegistry registry) {
            if(rule!=null) {
                if(rule.type==OverlayFormattingRule._conditionalFormattingRuleType) {
                    return new OverlayFormattingRule(rule,plugins,registry);
                }
            }
            return null;
        }

        public IInterfaceQueryable queryInterface(string interfaceName) {
            if(interfaceName=="IConditionalFormattingRuleBuilder"||interfaceName=="IPluginInfo") {
                return this;
            }
            return null;
        }
    }
	
    /// <summary>
    /// Stateless builder shared through the static instance field. Each call wraps the plot area
    /// and definition in a new PolarCoordinateSystemDefaultView.
    /// </summary>
    internal class CartesianViewBuilder : ICoordinateSystemViewBuilder {
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition) {
            return new PolarCoordinateSystemDefaultView(plotArea,definition);
        }
        public CartesianViewBuilder() {
        }
        public static readonly CartesianViewBuilder instance=new CartesianViewBuilder();
	}
		
    /// <summary>
    /// Definition of the "Xy" coordinate system. It passes the lowercase kind "xy" and the shared
    /// CartesianViewBuilder to the base constructor.
    /// </summary>
    internal class XyCoordinateSystemDefinition : ChartElementBase3 {
        public const string _type="Xy";
        public XyCoordinateSystemDefinition(ICoordinateLayoutDefinition layout, HAlign? horizontalAlignment, VAlign? verticalAlignment)
            : base(layout, "xy", horizontalAlignment, verticalAlignment, CartesianViewBuilder.instance) {
        }
	}
	
    internal class CoordinateSystemDefinitionPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo {
        public static readonly CoordinateSystemDefinitionPlugin _defaultPlugin=new CoordinateSystemDefinitionPlugin();
        public CoordinateSystemDefinitionPlugin() {
            name="xy-coordinate-system-definition-builder";
            type="Xy";
            priority=EmbeddedArrays.GetDouble(0);
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        /// <summary>
        /// Only the exact kind "xy" produces a definition, so "Xy" or "XY" returns null, even
        /// though the plugin's type is "Xy".
        /// </summary>
        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition layout,string kind, HAlign? horizontalAlignment, VAlign? verticalAlignment) {
            if(kind=="xy") {
                return new XyCoordinateSystemDefinition(layout,horizontalAlignment,verticalAlignment);
            }
            return null;
        }

        /// <summary>
        /// Same interface query pattern, answering for ICoordinateSystemDefinitionBuilder and
        /// IPluginInfo.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName) {
            if(interfaceName=="ICoordinateSystemDefinitionBuilder"||interfaceName=="IPluginInfo") {
                return this;
            }
            return null;
        }
    }
}
