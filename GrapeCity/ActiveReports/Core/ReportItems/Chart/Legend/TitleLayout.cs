/*
 * Lays out an axis title inside the given bounds. Padding comes from the title options or a
 * default, and its sides are remapped when the axis orientation is not 0. `_layout` hides the
 * title when the bounds are empty, the owner position is 0, or no measurement exists. Otherwise it
 * builds a box from the measured sizes, places it by orientation and position, and passes it to
 * the base layout.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TitleLayout : TitleElement3
    {
        public TitleLayout(IAxisView a) : base(a)
        {
        }

        protected override void InitializePadding()
        {
            PaddingOption a = GetTitlePadding();
            // Without a padding option, left and right are 0 and top and bottom take the
            // definition's default title padding.
            if (a == null)
            {
                SetPadding(new BoxSpacing()
                {
                    left = new ValueOption2()
                    {
                        Type = ValueOptionType.number,
                        value = 0,
                    },
                    right = new ValueOption2()
                    {
                        Type = ValueOptionType.number,
                        value = 0,
                    },
                    top = new ValueOption2()
                    {
                        Type = ValueOptionType.number,
                        value = GetOwner()._getDefinition()._getDefaultTitlePadding()
                    },
                    bottom = new ValueOption2()
                    {
                        Type = ValueOptionType.number,
                        value = GetOwner()._getDefinition()._getDefaultTitlePadding()
                    },
                });
                return;
            }

            bool u = (int)GetOwner()._getDefinition()._orientation == 0;
            bool d = (int)GetOwner().position == 1;
            // Orientation 0 keeps the padding as given; otherwise the sides rotate one way for
            // position 1 and the other way for any other position. For example, with position 1
            // the option's bottom becomes the left padding.
            if (u)
            {
                SetPadding(a);
                return;
            }

            if (d)
            {
                SetPadding(new BoxSpacing()
                {
                    left = a.bottom, right = a.top, top = a.left, bottom = a.right
                });
                return;
            }

            SetPadding(new BoxSpacing()
            {
                left = a.top, right = a.bottom, top = a.right, bottom = a.left
            });
        }

        public override void _layout(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            if (b.height <= 0 || b.width <= 0)
            {
                _visible = false;
            }
            else if ((int)GetOwner().position == 0)
            {
                _visible = false;
            }
            else if (measureResult == null)
            {
                _visible = false;
            }
            else
            {
                bool s = (int)GetOwner()._getDefinition()._orientation == 0;
                bool d = (int)GetOwner().position == 1;
                ISize e = _textView()._getMeasureInfo()._size;
                ISize f = measureResult._size;
                if (s)
                {
                    // For orientation 0 the box is the measured width wide, and its height is
                    // `MathHelper.huv` of the text view height and the measured height.
                    ISize g = GeometryFactory.buildSize(f.width, MathHelper.huv(e.height, f.height));
                    double h;
                    double i;
                    // Position 1 aligns the box to the left edge, and to the bottom when the
                    // bounds are taller than the box, else to the top.
                    if (d)
                    {
                        h = b.left;
                        if (b.height > g.height)
                        {
                            i = b.bottom - g.height;
                        }
                        else
                        {
                            i = b.top;
                        }
                    }
                    else
                    {
                        // Centers the box horizontally: left 10, width 200 and box width 80 give
                        // 10 + 60 = 70.
                        h = b.left + (b.width - g.width) / 2;
                        if (b.height < g.height)
                        {
                            i = b.bottom - g.height;
                        }
                        else
                        {
                            i = b.top;
                        }
                    }

                    base._layout(a, GeometryFactory.buildRectangle(h, i, g.width, g.height), c);
                    return;
                }

                // For other orientations the box dimensions swap: its width is the measured
                // height, and its height uses the measured width.
                ISize j = GeometryFactory.buildSize(f.height, MathHelper.huv(e.height, f.width));
                double k;
                double l;
                if (d)
                {
                    k = b.left + j.height / 2;
                    if (b.width < j.height)
                    {
                        l = b.right - j.height / 2;
                    }
                    else
                    {
                        l = b.top + b.height / 2;
                    }
                }
                else
                {
                    k = b.left + j.height / 2;
                    if (b.width > j.height)
                    {
                        l = b.right - j.height / 2;
                    }
                    else
                    {
                        l = b.top + b.height / 2;
                    }
                }

                IPoint2 m = GeometryFactory.buildPoint(k, l);
                // The box is centered on (`k`, `l`), and after the base layout that center is set
                // as the text location.
                base._layout(a, GeometryFactory.buildRectangle(k - j.width / 2, l - j.height / 2, j.width, j.height), c);
                _setTextLocation(m);
            }
        }
    }
}
