/*
 * Draws a bar as pictorial symbols. A SymbolViewRender is built from ISymbolBarOption settings.
 * Its _render looks up the named symbol definition through the bar's series, group and plot views,
 * records the bar rectangle and direction flags in a SymbolRenderState, and hands that state's
 * Draw to renderer.drawGroup. Draw then calls RenderRepeated, which tiles symbols along the bar,
 * or RenderSingle, which places one symbol, depending on symbolRepeat. Both size the symbol
 * through GetSymbolWidth and GetSymbolHeight and rotate it through GetRotation.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartAreaItems;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolViewRender : IViewRender, IInterfaceQueryable
    {
        readonly string _symbolShape;

        readonly List<ValueOption> _symbolSize;

        readonly bool _symbolRepeat;

        readonly double? _symbolMargin;

        readonly double? _symbolRotate;

        /// <summary>
        /// Copies the option's symbol settings into read-only fields. With a null option every
        /// field keeps an empty default, so sizing later falls back to the bar rectangle, and
        /// margin and rotation fall back to zero.
        /// </summary>
        public SymbolViewRender(ISymbolBarOption option)
        {
            if (option != null)
            {
                _symbolShape = option.symbolShape;
                _symbolSize = option.symbolSize;
                _symbolRepeat = option.symbolRepeat;
                _symbolMargin = option.symbolMargin;
                _symbolRotate = option.symbolRotate;
            }
            else
            {
                _symbolShape = null;
                _symbolSize = null;
                _symbolRepeat = false;
                _symbolMargin = null;
                _symbolRotate = null;
            }
        }

        public void _render(IView inheritFrom, IChartRenderer renderer, IRenderContext context)
        {
            // The state is created before the type checks. If any check fails, the method returns
            // without drawing anything.
            SymbolViewRender.SymbolRenderState state = new SymbolViewRender.SymbolRenderState ();
            state.Owner = this;
            state.Target = context;
            // Only a view that is both IPointView2 and AttachmentHost can supply the bar geometry
            // and flags read below.
            if (!(inheritFrom is IPointView2))
            {
                return;
            }

            if (inheritFrom is AttachmentHost == false)
            {
                return;
            }

            AttachmentHost host = inheritFrom as AttachmentHost;
            // The candidate definitions come from the plot definition, reached through the series,
            // group and plot views. The default lookup policy picks the one named by _symbolShape,
            // and nothing is drawn when none matches.
            List<ISymbolDefinitionCollection> definitions = host._getCartesianSeriesView()._getCartesianGroupView()._getCartesianPlotView()._getCartesianPlotDefinition().
                          _getSymbolDefinitionProviderList();
            state.SymbolDefinition = SymbolDefinitionGetPolicy.defaultSymbolDefinitionGetPolicy().getSymbolDefinitionWithName(definitions, _symbolShape);
            if (state.SymbolDefinition == null)
            {
                return;
            }

            state.BarRectangle = host._getBarRectangle();
            state.SwapAxes = host._getSwapAxes();
            // The region matches the bar rectangle. Drawing is deferred: drawGroup receives the
            // state's Draw as a delegate, so Draw uses the values stored in the state at this
            // point.
            IShapeRegion region = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(state.BarRectangle.left, state.BarRectangle.top, state.BarRectangle.width, state.BarRectangle.height);
            state.Reversed = host._reversed();
            state.Positive = host._isPositive();
            renderer.drawGroup(null, region, null, new ChartViewAction (state.Draw));
        }

        /// <summary>
        /// Answers a single looked-up name with this instance and returns null for any other name.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name)
        {
            if (name == ResourceStrings.LookupString("", 61768))
            {
                return this;
            }

            return null;
        }

        /// <summary>
        /// Tiles symbols along the bar's length, along x when axes are swapped and along y
        /// otherwise. When reversed equals positive, tiling starts at the top (vertical bar) or at
        /// the right (horizontal bar); otherwise it starts at the bottom or left. Example: an
        /// upright, positive, non-reversed bar 20 wide and 100 tall, with no sizes and no margin,
        /// gets 20x20 symbols and rows = ceil(100/20) = 5, with tops at bottom-20, bottom-40, up to
        /// bottom-100.
        /// </summary>
        private void RenderRepeated(IChartRenderer renderer, IRenderContext context, ISymbolDefinition definition, IRectangle rect, bool swapAxes, bool reversed, bool positive)
        {
            double rotation = GetRotation (_symbolRotate, swapAxes, reversed);
            double width = GetSymbolWidth (_symbolSize, rect, swapAxes, _symbolRepeat);
            double height = GetSymbolHeight (_symbolSize, rect, swapAxes, _symbolRepeat);
            double margin;
            if (_symbolMargin.HasValue == false)
            {
                margin = 0;
            }
            else
            {
                margin = _symbolMargin.Value;
            }

            // Skips drawing when either symbol dimension is below a minimum read from
            // EmbeddedArrays, which is checked before the counts below divide by these sizes.
            if (width < EmbeddedArrays.GetDouble (1) || height < EmbeddedArrays.GetDouble (1))
            {
                return;
            }

            if (swapAxes)
            {
                // The count rounds the bar length up, so the last symbol can reach past the bar's
                // end. The margin does not enter this count.
                double count = MathHelper.ceil (rect.width / width);
                for (int index = 0; index < count; index += 1)
                {
                    double top = rect.center.y - (height / 2);
                    double left;
                    if (reversed == positive)
                    {
                        left = rect.right - ((index + 1) * width) - (index * margin);
                    }
                    else
                    {
                        left = rect.left + (index * width) + (index * margin);
                    }

                    IRectangle symbolRect = GeometryFactory.buildRectangle (left, top, width, height);
                    ISymbol symbol = definition.createSymbol (symbolRect, renderer, rotation, SymbolLayout.Stretch);
                    if (symbol != null)
                    {
                        symbol.render (renderer, context);
                    }
                }

                return;
            }

            // Same tiling on the vertical axis, with each symbol centred horizontally on the bar.
            double rows = MathHelper.ceil (rect.height / height);
            for (int index = 0; index < rows; index += 1)
            {
                double left = rect.center.x - (width / 2);
                double top;
                if (reversed == positive)
                {
                    top = rect.top + (index * height) + (index * margin);
                }
                else
                {
                    top = rect.bottom - ((index + 1) * height) - (index * margin);
                }

                IRectangle symbolRect = GeometryFactory.buildRectangle (left, top, width, height);
                ISymbol symbol = definition.createSymbol (symbolRect, renderer, rotation, SymbolLayout.Stretch);
                if (symbol != null)
                {
                    symbol.render (renderer, context);
                }
            }
        }

        /// <summary>
        /// Uses only the first size entry. ABSOLUTE replaces the base width, and PERCENT multiplies
        /// it: a base of 40 with value 0.5 gives 20. Any other type keeps the base width, and a
        /// negative result is clamped to 0. A null or empty list returns the base width.
        /// </summary>
        private double GetSymbolWidth(List<ValueOption> sizes, IRectangle rect, bool swapAxes, bool repeat)
        {
            double baseWidth = GetBaseWidth (rect, swapAxes, repeat);
            double result = baseWidth;
            if (sizes != null && sizes.Count > 0)
            {
                ValueOption size = ArrayExtensions.Get<ValueOption> (sizes, 0);
                if (size != null)
                {
                    switch (size.Type)
                    {
                        case GrapeCity.DataVisualization.Options.ValueOptionType.ABSOLUTE:
                            {
                                result = size.value;
                                break;
                            }

                        case GrapeCity.DataVisualization.Options.ValueOptionType.PERCENT:
                            {
                                result = baseWidth * size.value;
                                break;
                            }
                    }

                    if (result < 0)
                    {
                        result = 0;
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// Uses the second entry when the list holds two or more, and otherwise the first, so a
        /// single entry sizes both dimensions. The type handling and clamping follow the width
        /// rules.
        /// </summary>
        private double GetSymbolHeight(List<ValueOption> sizes, IRectangle rect, bool swapAxes, bool repeat)
        {
            double baseHeight = GetBaseHeight (rect, swapAxes, repeat);
            double result = baseHeight;
            if (sizes != null && sizes.Count > 0)
            {
                ValueOption size;
                if (sizes.Count == 1)
                {
                    size = ArrayExtensions.Get<ValueOption> (sizes, 0);
                }
                else
                {
                    size = ArrayExtensions.Get<ValueOption> (sizes, 1);
                }

                if (size != null)
                {
                    switch (size.Type)
                    {
                        case GrapeCity.DataVisualization.Options.ValueOptionType.ABSOLUTE:
                            {
                                result = size.value;
                                break;
                            }

                        case GrapeCity.DataVisualization.Options.ValueOptionType.PERCENT:
                            {
                                result = baseHeight * size.value;
                                break;
                            }
                    }

                    if (result < 0)
                    {
                        result = 0;
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// In repeat mode, GetBaseWidth and GetBaseHeight both return the bar's cross dimension:
        /// the width for upright bars, or the height when axes are swapped. As a result, default
        /// repeated symbols are square. In single mode, each follows its own side of the bar
        /// rectangle.
        /// </summary>
        private double GetBaseWidth(IRectangle rect, bool swapAxes, bool repeat)
        {
            if (repeat)
            {
                if (!swapAxes)
                {
                    return rect.width;
                }
                else
                {
                    return rect.height;
                }
            }
            else
            {
                return rect.width;
            }
        }

        private double GetBaseHeight(IRectangle rect, bool swapAxes, bool repeat)
        {
            if (repeat)
            {
                if (!swapAxes)
                {
                    return rect.width;
                }
                else
                {
                    return rect.height;
                }
            }
            else
            {
                return rect.height;
            }
        }

        /// <summary>
        /// Places one symbol. With swapped axes it sits against the bar's left edge, centred
        /// vertically. Otherwise it is centred horizontally and rests on the bar's bottom edge.
        /// </summary>
        private void RenderSingle(IChartRenderer renderer, IRenderContext context, ISymbolDefinition definition, IRectangle rect, bool swapAxes, bool reversed, bool positive)
        {
            double rotation = GetRotation (_symbolRotate, swapAxes, reversed);
            double width = GetSymbolWidth (_symbolSize, rect, swapAxes, _symbolRepeat);
            double height = GetSymbolHeight (_symbolSize, rect, swapAxes, _symbolRepeat);
            double left, top;
            if (swapAxes)
            {
                left = rect.left;
                top = rect.center.y - (height / 2);
            }
            else
            {
                left = rect.center.x - (width / 2);
                top = rect.bottom - height;
            }

            IRectangle symbolRect = GeometryFactory.buildRectangle (left, top, width, height);
            ISymbol symbol = definition.createSymbol (symbolRect, renderer, rotation, SymbolLayout.Stretch);
            if (symbol != null)
            {
                symbol.render (renderer, context);
            }
        }

        /// <summary>
        /// Holds everything Draw needs, because the delegate passed to drawGroup receives only the
        /// renderer.
        /// </summary>
        private sealed class SymbolRenderState
        {
            public SymbolViewRender Owner;

            public IRenderContext Target;

            public ISymbolDefinition SymbolDefinition;

            public IRectangle BarRectangle;

            public bool SwapAxes;

            public bool Reversed;

            public bool Positive;

            public SymbolRenderState()
            {
            }

            /// <summary>
            /// Chooses tiling or a single symbol from the owner's repeat setting, passing along the
            /// values captured in _render.
            /// </summary>
            internal void Draw(IChartRenderer renderer)
            {
                if (Owner._symbolRepeat)
                {
                    Owner.RenderRepeated (renderer, Target, SymbolDefinition, BarRectangle, SwapAxes, Reversed, Positive);
                }
                else
                {
                    Owner.RenderSingle (renderer, Target, SymbolDefinition, BarRectangle, SwapAxes, Reversed, Positive);
                }
            }
        }

        /// <summary>
        /// Starts from symbolRotate, or 0 when it is unset. Only when axes are not swapped and the
        /// direction is reversed does it add an offset read from EmbeddedArrays.
        /// </summary>
        private double GetRotation(double? rotate, bool swapAxes, bool reversed)
        {
            double result = rotate.HasValue ? rotate.Value : 0;
            if (swapAxes == false)
            {
                if (reversed)
                {
                    result += EmbeddedArrays.GetDouble (19);
                }
            }

            return result;
        }
    }
}
