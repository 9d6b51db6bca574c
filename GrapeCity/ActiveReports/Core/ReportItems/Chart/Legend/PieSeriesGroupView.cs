/*
 * Builds the labels and ring-shaped category bands of a radial axis. PieLabelHelper is a templated
 * axis label that keeps its tick value, takes its text from the label template only on category
 * scales, and rotates its text at render time depending on which side of the circle the axis
 * starts. PieSeriesGroupView turns each data tick of the scale into a RadialCategoryValue holding
 * an annular sector and the point views plotted at that tick. Its layout override then recomputes
 * those sectors in place from the cached views, so the views must be created before layout has
 * anything to do.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PieLabelHelper : TemplatedAxisLabel, IRadialAxisLabel, IAxisPart, IAxisLabelView, IView, IInterfaceQueryable,
        IRenderable, IHitTestable, IChartElement3, IChartElement2, IRotatableLabelView, ITextLabelView, IHoverable,
        IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ILabelModel, ITickValue
    {
        private double tickValue;
        public double Tick
        {
            get
            {
                return tickValue;
            }
            private set
            {
                tickValue = value;
            }
        }

        public PieLabelHelper(IAxisView view, string text, double tick, ChartValue item, List<ChartValue> items) : base(view, text, item, items,
            null)
        {
            Tick = tick;
        }

        /// <summary>
        /// Only category scales resolve template text, and only when the tick is one of the view's
        /// values; a null result leaves the previously stored pqr in place, so earlier text is
        /// kept.
        /// </summary>
        public override string label
        {
            get
            {
                var view = _getAxisView();
                if ((int) view._getScaleType() == (int) ScaleType.Category)
                {
                    if (ContainsValue(Tick, view))
                    {
                        string label = ResolveLabelText();
                        if (label != null)
                        {
                            pqr = label;
                        }
                    }
                }

                return pqr;
            }
        }

        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
        {
			double angle;
			IRadialAxisView radialView = _getAxisView() as IRadialAxisView;

			if (radialView._getOriginAngle() != null)
			{
				angle = radialView._getOriginAngle().Value;
			}
			else
			{
				angle = radialView._startAngle();
			}

			while (angle < 0)
			{
				angle += HashHelper.TwoPi;
			}

			var transform = _getTextLocation();

			bool inward = false;

			// A negative cosine means the axis starts on the left half of the circle (an angle of
			// π gives cos −1), and the text is then turned a further half turn below.
			if (Math.Cos(angle) < 0)
			{
				inward = true;
			}
			
			double? textAngle = _getTextAngle();

			// Stays null when there is no text angle or text location, or when an outward label
			// has angle 0, which clears any earlier transform on the text view.
			ITransformMatrix matrix = null;
            if ((double?) textAngle != null)
            {
                if (transform != null)
                {
                    if (inward)
                    {
                        matrix = TransformHelper._buildRotateMatrix(HashHelper._degreeToRadian((double) textAngle) - Math.PI, transform);
                    }
                    else
                    {
                        if (textAngle.Value != 0) {
                            matrix = TransformHelper._buildRotateMatrix(HashHelper._degreeToRadian((double) textAngle), transform);
                        }
                    }
                }
            }

            _textView()._transform = matrix;
            _textView()._render(renderer, context);
        }
    }
    internal class PieSeriesGroupView : RadialAxisView
    {
        public PieSeriesGroupView(ICoordinateSystemView item, ILayoutContext parent) : base(item, parent)
        {
        }


        /// <summary>
        /// Inside a cartesian coordinate system the suffix hashes a resource string joined with
        /// this view's position among the horizontal axis views, so horizontal axes at different
        /// positions get different suffixes.
        /// </summary>
        protected override string GetIdSuffix()
        {
            if ((_owner is ICartesianCoordinateSystemView))
            {
                string offset = ConvertHelper.toString(ArrayExtensions.indexOf<IAxisView>(((ICartesianCoordinateSystemView) _owner)._getHorizontalAxisViews(), (IAxisView) this));
                return HashHelper._hashCode(ResourceStrings.LookupString("", 62597) + offset);
            }

            return base.GetIdSuffix();
        }

        protected override List<IAxisValue> CreateCategoryValueViews(IDataTicksScale model)
        {
			double startAngle;
			double sliceAngle;
			
            var results = new List<IAxisValue>();

            if (model._dataTicks().Count > 0)
            {
				startAngle = 
            	_startAngle();

            	// A non-positive range, as when all ticks share one value, falls back to the tick
            	// count so the division below stays finite.
            	double range = model.niceMax() - model.niceMin();
				if (range <= 0)
					range = model._dataTicks().Count;

				// Radial thickness of one band: _innerRadius is used as a fraction of _radius, so
				// radius 100, inner 0.5 and range 5 give (100 − 50) / 5 = 10.
				sliceAngle = (_radius - (_innerRadius*_radius))/range;

                foreach (double d in model._dataTicks())
                {
                    double? maybeY = model.value(d);

                    if ((maybeY == null || double.IsNaN((double) maybeY)))
                    {
                        continue;
                    }

                    double y = (double) maybeY;

                    // The band is centred on the scaled value and clamped to [0, _radius]: with
                    // thickness 10, y = 30 spans 25 to 35 and y = 98 spans 93 to 100.
                    double Outer = y + (sliceAngle/2) > _radius ? _radius : y + (sliceAngle/2);
                    double inner = y - (sliceAngle/2) > 0 ? y - (sliceAngle/2) : 0;

                    ChartValue seriesItem = _itemValue(d);

                    var views = new List<IPointView2>();

                    // Collects every point view, across all plot views, whose x-scale value equals
                    // this tick, so the category value references the points drawn there; a null x
                    // value never matches.
                    var plotViews = _getCoordinateSystemView()._getPlotViews();
					if (plotViews != null) {
						if (plotViews.Length != 0) {
							Array.ForEach(plotViews, plotView =>
							{
								plotView._traversePointView<IHitItem>((IPointView2 v, IHitItem g) =>
								{

									if ((v is IPointView))
									{
										IPointView p = (((IPointView) v));
										double? xValue = p._getCartesianSeriesView()._getCartesianGroupView
											()._getXScaleValue(p);
										if ((xValue == d))
										{
											ArrayExtensions.Append(views, new IPointView2[] { v });
										}
									}
								}, null);
							});
						}
					}

					var annulus = new AnnularSector(GeometryFactory.buildPoint(CenterX, CenterY), Outer, inner, startAngle, _sweep);
                    RadialCategoryValue columnModel = new RadialCategoryValue(seriesItem, this, views, annulus, y);
                    // Stores the tick so the layout pass can look its value up again.
                    columnModel._setTick(d);

                    ArrayExtensions.Append(results, new IAxisValue[] { columnModel });
                }
            }

            return results;
        }

        protected override void __n0678c194712e8cefc5c25692()
        {
			double startAngle;
			double sliceAngle;

			// Layout only updates views already created and does nothing until
			// CreateCategoryValueViews has filled the cache.
			if (categoryValueViewCache == null || (categoryValueViewCache.Count <= 0))
            {
                return;
            }
            IAxisScaleModel model = _scaleModel;


			startAngle = 
				_startAngle();

			// Divides by the number of cached views, not by the scale range used when the views
			// were created.
			sliceAngle = (_radius - (_innerRadius*_radius))/categoryValueViewCache.Count;

			foreach (IAxisValue columnModel in categoryValueViewCache) 
			{
				double? maybeY = model._value(columnModel._getTick());

				// A view whose tick has no value keeps its previous sector.
				if ((maybeY == null || double.IsNaN((double) maybeY)))
				{
					continue;
				}

				double y = (double) maybeY;

				double outer = y + (sliceAngle/2) > _radius ? _radius : y + (sliceAngle/2);
				double inner = y - (sliceAngle/2) > 0 ? y - (sliceAngle/2) : 0;

				AnnularSector annulus = new AnnularSector(GeometryFactory.buildPoint(CenterX, CenterY), outer, inner,
					startAngle, _sweep);

				columnModel._layout(annulus);
			}
        }
    }
}
