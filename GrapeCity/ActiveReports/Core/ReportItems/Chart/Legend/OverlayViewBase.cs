/*
 * Abstract base for a view produced by an overlay item (the owner, T2), which supplies the
 * definition and the option. The view carries a hover flag, a style option created on first use,
 * and a PathValueProvider state store. The store is created on the first queryInterface request
 * for one specific name and discarded by initialize. Conditional formatting runs through
 * _runConditionalFormatRules. Rule actions reach the view through _setRuleActionPropertyValue,
 * which turns single-segment paths into hover changes and writes longer paths into the style
 * object. The style property converts the internal option into a fresh IStyle2 on every read.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
using GrapeCity.DataVisualization.Controls;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Layout;
using GrapeCity.DataVisualization.Options;
using GrapeCity.Enterprise.Data.Common;
using GrapeCity.Enterprise.Data.Controls;
using GrapeCity.DataVisualization.Layout.Primitives;
using GrapeCity.Enterprise.Data.ConditionalFormatting;
using GrapeCity.DataVisualization;
using GrapeCity.Enterprise.Data.DataView.PropertyProtection;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class OverlayViewBase<T0, T1, T2> : ChartElementBase2<T2>, IView, IInterfaceQueryable, IOverlayView3, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IOverlayItemModel where T0 : IStyled where T1 : IOverlayDefinition where T2 : IOverlayItemView, IDefinitionProvider<T1>, IDataSource<T0>
	{
		string idCache = null;
		bool isHover = false;
		/// <summary>
		/// Stays null until queryInterface asks for it. While it is null, GetRuleValue always
		/// returns the supplied default.
		/// </summary>
		PathValueProvider? stateStore = null;

		IIdentifierResolver? labelLayout;

		/// <summary>
		/// Stays null until something reads _internalStyle. While it is null, the style property
		/// returns null, so a view with no style writes reports no style.
		/// </summary>
		protected StyleOption internalStyle = null;

		public abstract IView _getParentView();

		public abstract IOverlayItemView _getOverlayView();

		public OverlayViewBase(T2 owner) : base(owner)
		{
		}

		public T1 _getDefinition()
		{
			return _owner._getDefinition();
		}

		protected T0 GetOption()
		{
			return _owner._getOption();
		}

		public StyleOption _internalStyle
		{
			get {
				if (internalStyle == null)
				{
					// Created empty on first access so that rule actions have an object to write
					// into.
					internalStyle = new StrictCloneableOption(default(JsonElement?), default(bool?));
				}
				return internalStyle;
			}
		}

		protected virtual string ComputeId()
		{
			// The default hashes a fixed string, so instances of a subclass that does not override
			// this method all share one Id.
			return HashHelper._hashCode(ResourceStrings.LookupString("", 59045));
		}

		protected IIdentifierResolver GetLabelLayout()
		{
			if (labelLayout == null)
				labelLayout = new OverlayIdentifierResolver(this);
			return labelLayout;
		}

		protected PathValueProvider? GetOverlayStateStore()
		{
			return stateStore;
		}

		/// <summary>
		/// Looks the path up in the state store. A stored null is replaced by defaultValue unless
		/// allowNull is set. For example, with a stored null and a default of 5, the result is 5,
		/// or null when allowNull is true. A missing store or a missing entry also yields the
		/// default.
		/// </summary>
		protected object? GetRuleValue(string path, object? defaultValue = null, bool allowNull = false)
		{
			if (stateStore != null)
			{
				var result = stateStore.Get(path, EmbeddedArrays.GetInt(1) != 0);
				if (result != null)
				{
					if ((allowNull == false && result.value == null))
						return defaultValue;
					else
						return result.value;
				}
			}
			return defaultValue;
		}

		public virtual void _layout(IChartRenderer renderer, IRenderContext context)
		{
			LayoutCore(renderer, context);
		}

		protected abstract void LayoutCore(IChartRenderer renderer, IRenderContext context);

		public virtual void _initializeStyle()
		{
		}

		public virtual void initialize()
		{
			// Drops the state store so that rule values from an earlier pass do not carry over.
			// The next queryInterface request creates a new, empty store.
			stateStore = null;
		}

		public virtual void _runConditionalFormatRules()
		{
			new ConditionalFormattingApplier2()._apply(this);
		}

		public virtual bool _hasLegend()
		{
			return EmbeddedArrays.GetInt(0) != 0;
		}

		public IOverlayItemModel _toOverlayItemModel()
		{
			return this;
		}

		public bool _isHover()
		{
			return isHover;
		}

		public void _updateHover(bool value)
		{
			if (isHover != value)
			{
				isHover = value;
			}
		}

		public string Id()
		{
			if (idCache == null)
				idCache = ComputeId();
			return idCache;
		}

		public void _applyConditionFormattingRule(IConditionalFormattingRule rule)
		{
			rule._evaluate(this);
		}

		public void _afterApplyConditionFormattingRules()
		{
		}

		public void _setRuleActionPropertyValue(string? path, object? value)
		{
			// Null or empty paths are ignored and nothing is written.
			if (HashHelper._isNullOrEmptyString(path)) 
			  return;
			List<string> segments = PathTemplates.slicePathArray(path);
			string first = ArrayExtensions.Get<string>(segments, EmbeddedArrays.GetInt(0));
			// A single-segment path is not a style property; it goes to SetHoverFromRule instead.
			if (segments.Count == EmbeddedArrays.GetInt(1))
			{
				SetHoverFromRule(first, value);
				return;
			}
			// The first segment picks the root object. Each later segment except the last is
			// walked with ValuePathResolver, and the last segment names the property to set.
			object? target = GetStyleFromPath(first);
			List<string> rest = ArrayExtensions.slice<string>(segments, EmbeddedArrays.GetInt(1));
			for (int index = EmbeddedArrays.GetInt(0); index < rest.Count - EmbeddedArrays.GetInt(1); index = index + EmbeddedArrays.GetInt(1))
			{
				string segment = ArrayExtensions.Get<string>(rest, index);
				// If an intermediate object sets its own rule values, the joined rest of the path
				// is handed to it and this method stops, so nested objects resolve their own
				// paths.
				if (target is IRuleActionSetter setter)
				{
					setter._setRuleActionPropertyValue(ArrayExtensions.Join<string>(rest, ResourceStrings.LookupString("", 62195)), value);
					return;
				}
				target = ValuePathResolver._getValueFromPath(target, segment);
				// A missing intermediate value ends the walk without writing anything.
				if (target == null)
					return;
			}
			if (target != null)
			{
				HashHelper._setPropertyValue(target, ArrayExtensions.Get<string>(rest, rest.Count - EmbeddedArrays.GetInt(1)), value);
			}
		}

		protected virtual void SetHoverFromRule(string? name, object? value)
		{
			// Only one name is recognised here, and its value is converted to a boolean. Any other
			// name is ignored unless a subclass overrides this method.
			if (name == ResourceStrings.LookupString("", 59838))
			{
				hover = HashHelper._anyObjectToBoolean(value);
			}
		}

		protected virtual object? GetStyleFromPath(string? name)
		{
			// Only one root name maps to the internal style. Reading _internalStyle creates that
			// style if needed. Any other name returns null, so the write is skipped.
			if (name == ResourceStrings.LookupString("", 60662))
			{
				return _internalStyle;
			}
			return null;
		}

		public virtual IHitTestResult? _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
		{
			return null;
		}

		public bool hover
		{
			get {
				return _isHover();
			}
			set {
				_updateHover(value);
			}
		}

		public IStyle2? style
		{
			get {
				if (internalStyle == null)
				{
					return null;
				}
				// A new style is built and the internal option is applied to it on every read.
				// Changes made to the returned object therefore do not flow back into
				// internalStyle.
				var result = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
				ChartStyleConverter._applyStyleOption(result, internalStyle);
				return result;
			}
		}

		public IOverlayOptionModel overlay
		{
			get {
				return OverlayCasts._toOverlayModel((IChartElement3)_owner);
			}
		}

		public IChartElement3? parent
		{
			get {
				// Returns null when the parent view is not a chart element.
				if (_getParentView() is IChartElement3 element)
					return element;
				return null;
			}
		}

		public virtual ElementType ElementKind
		{
			get {
				return (ElementType)EmbeddedArrays.GetInt(32);
			}
		}

		public override IInterfaceQueryable? queryInterface(string name)
		{
			if (name == ResourceStrings.LookupString("", 60089))
			{
				return this;
			}
			if (name == ResourceStrings.LookupString("", 59530))
			{
				// The store is created on the first request for this name and reused until
				// initialize clears it.
				if (stateStore == null)
					stateStore = new PathValueProvider(this);
				return stateStore;
			}
			// Names not handled here are passed to the base class.
			return base.queryInterface(name);
		}
	}
}
