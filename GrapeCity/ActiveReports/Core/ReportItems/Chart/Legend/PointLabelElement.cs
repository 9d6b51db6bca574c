/*
 * Draws a chart data label as an optional image with a bordered text box, optionally joined to its
 * point by connecting lines. ConnectedPointLabel builds one PointLabelElement from the label
 * option's shape settings and passes refresh, size and draw calls to it. _refresh has to run
 * before sizing or drawing, because it measures the text into jmp and the stroke-padded box into
 * jmo, and _getShapeSize, GetLabelOffset and DrawContent read those values. The placement
 * rectangle starts as a zero rectangle at the origin until a caller sets it through _setRectangle.
 */
using System;
using System.Collections.Generic;
using static GrapeCity.Core.Ext.ExtFunctions;
using GrapeCity.DataVisualization.Rdd;
using GrapeCity.DataVisualization.Core.Embeded.GrapeCity.Ccl.T4CS.IL;
using GrapeCity.DataVisualization.Core;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Cartesian;
using GrapeCity.DataVisualization.Chart.CoreDefs;
using GrapeCity.DataVisualization.Chart.CoreDefs.ConfigOption;
using GrapeCity.DataVisualization.Chart.CoreDefs.Data;
using GrapeCity.DataVisualization.Chart.CoreDefs.DataView;
using GrapeCity.DataVisualization.Chart.CoreDefs.StyleDef;
using System.Collections.Immutable;
using GrapeCity.DataVisualization.Rdd.Ext;
using GrapeCity.DataVisualization.Core.Embeded.GrapeCity.Ccl.T4CS.IL.Ext;
using GrapeCity.DataVisualization.Chart.Geo;
using GrapeCity.DataVisualization.Chart.Complex.PlotArea;
using GrapeCity.DataVisualization.Chart.Complex;
using GrapeCity.DataVisualization.Core.Ext;
using GrapeCity.DataVisualization.DvConfigOption;
using GrapeCity.DataVisualization.Options;
using GrapeCity.VsTool.DataVis.Common;
using GrapeCity.VsTool.DataVis.Common.SerDe;
using GrapeCity.DataVisualization.Core.Embeded.GrapeCity.CCL.DataException;
using GrapeCity.DataVisualization.Rdd.Embeded.GrapeCity.CCL.DataTable;
using GrapeCity.DataVisualization.Rdd.Embeded.GrapeCity.CCL.DataTable.Basal;
using GrapeCity.DataVisualization.Rdd.Embeded.GrapeCity.CCL.DataTable.Basal.Constants;
using GrapeCity.Common.Numerics;
using LinqExtFunctions = GrapeCity.DataVisualization.Rdd.LinqExtFunctions;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointLabelElement : IJunctionHostAlt
    {
        
        private readonly DataLabelView5 labelView;

        /// <summary>
        /// Fractions of the scaled image's width and height at which the centre of the text box
        /// sits; {0.5, 0.5} unless the option supplies labelCenter.
        /// </summary>
        private readonly System.Collections.Generic.List<double> labelCenter;

        /// <summary>
        /// Multipliers for the image's width and height; {1, 1} unless the option supplies
        /// shapeScale.
        /// </summary>
        private readonly System.Collections.Generic.List<double> shapeScale;

        private readonly IImageInfo image;

        /// <summary>
        /// Where the label is placed; a zero rectangle until _setRectangle replaces it.
        /// </summary>
        private IRectangle rectangle;

        /// <summary>
        /// Resolves the image through the plot definition's image provider only when the option has
        /// content. A null option leaves the image null and keeps both defaults. The local list
        /// sizes becomes labelCenter and margins becomes shapeScale, following the constructor's
        /// parameter order.
        /// </summary>
        public static PointLabelElement CreateFromOptions(DataLabelView5 owner, string id, IStyle2 style, IShapeLabel option)
        {
            System.Collections.Generic.List<double> sizes = new System.Collections.Generic.List<double>(){0.5, 0.5};
            System.Collections.Generic.List<double> margins;
            IImageInfo image = null;
            IImageInfoProvider imageProvider = owner._radialBarPointView()._getPlotView()._getPlotDefinition()._imageProvider;
            if (option != null)
            {
                if (option.content != null)
                {
                    image = imageProvider.getImageInfo(option.content);
                }
            }
            if (option != null && option.labelCenter != null)
            {
                // Only the first two entries of labelCenter are copied over the defaults.
                ArrayExtensions.Set<double>(sizes, 0, ArrayExtensions.Get<double>(option.labelCenter, 0));
                ArrayExtensions.Set<double>(sizes, 1, ArrayExtensions.Get<double>(option.labelCenter, 1));
            }
            if (option == null || option.shapeScale == null)
            {
                margins = new System.Collections.Generic.List<double>(){1, 1};
            }
            else
            {
                margins = new System.Collections.Generic.List<double>
                {
                    1, 1
                };
                ArrayExtensions.Set<double>(margins, 0, ArrayExtensions.Get<double>(option.shapeScale, 0));
                ArrayExtensions.Set<double>(margins, 1, ArrayExtensions.Get<double>(option.shapeScale, 1));
            }
            return new PointLabelElement(owner, id, style, sizes, margins, image);

        }

        public PointLabelElement(DataLabelView5 owner, string id, IStyle2 style, System.Collections.Generic.List<double> scale, System.Collections.Generic.List<double> margin, IImageInfo image) : base(id, style)
        {
            labelView = owner;
            labelCenter = scale;
            this.image = image;
            rectangle = GeometryFactory.buildRectangle(0, 0, 0, 0);
            shapeScale = margin;
        }

        /// <summary>
        /// With an image, the shape is the image scaled by shapeScale, so 100x40 at {1, 0.5} gives
        /// 100x20. Without an image it is the padded text box jmo.
        /// </summary>
        public ISize _getShapeSize()
        {
            ISize size = GetImageSize();
            if (size == null)
            {
                return jmo;
            }
            return size;
        }

        private ISize GetImageSize()
        {
            if (image == null)
            {
                return null;
            }
            // A null image dimension counts as 0, which gives a zero extent on that axis.
            double width = HashHelper._toNonNullNumber(image.width, 0) * ArrayExtensions.Get<double>(shapeScale, 0);
            double height = HashHelper._toNonNullNumber(image.height, 0) * ArrayExtensions.Get<double>(shapeScale, 1);
            return GeometryFactory.buildSize(width, height);
        }

        private System.Collections.Generic.List<double> GetLabelOffset()
        {
            ISize sizeImage = GetImageSize();
            if (sizeImage == null)
            {
                return new System.Collections.Generic.List<double>(){0, 0};
            }
            // Centres the text box on the labelCenter point of the scaled image. For an image of
            // 100x40, labelCenter {0.5, 0.5} and jmo 30x10, left is 50-15=35 and top is 20-5=15.
            // Without an image the box sits at the rectangle's corner.
            double left = sizeImage.width * ArrayExtensions.Get<double>(labelCenter, 0) - jmo.width / 2;
            double top = sizeImage.height * ArrayExtensions.Get<double>(labelCenter, 1) - jmo.height / 2;
            return new System.Collections.Generic.List<double>(){left, top};
        }

        public IRectangle _getRectangle()
        {
            return rectangle;
        }

        public void _setRectangle(IRectangle rectangle)
        {
            this.rectangle = rectangle;
        }

        /// <summary>
        /// Builds the layout from jmn and jmm (left-aligned, vertically centred, clipped) and
        /// reuses it until _refresh clears jmr.
        /// </summary>
        protected override ITextMeasurer BuildTextLayout()
        {
            if (jmr == null)
            {
                jmr = new TextLabel(jmn, jmm, GrapeCity.DataVisualization.Options.TextOverflow.Clip, GrapeCity.DataVisualization.Options.HAlign.Left, GrapeCity.DataVisualization.Options.VAlign.Middle, default(System.Nullable<GrapeCity.DataVisualization.Options.HAlign>), null);
            }
            return jmr;
        }

        /// <summary>
        /// Starts with no fill, then layers fill from the config option, the plot area option and
        /// the text option styles in that order, so a later source can replace an earlier one. The
        /// stroke starts from the default border style and the point colour, and the same three
        /// line styles are then layered on top.
        /// </summary>
        protected IStyle2 BuildLabelStyle()
        {
            var ss = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(System.Nullable<bool>));
            var pv = labelView._radialBarPointView();
            StyleBuilder._applyFill(ss, ChartColor._none());
            ChartStyleConverter._applyFillStyleFromStyleOption(ss, pv._getPlotDefinition()._getDvConfigOption().style);
            ChartStyleConverter._applyFillStyleFromStyleOption(ss, pv._getPlotDefinition()._getPlotAreaOption().style);
            ChartStyleConverter._applyFillStyleFromStyleOption(ss, pv._getTextOption().style);
            StyleBuilder._applyStyle(ss, ChartDefaults._defaultBorderStyle());
            StyleBuilder._applyStroke(ss, pv._getPointColor());
            ChartStyleConverter._applyLineStyleFromStyleOption(ss, pv._getPlotDefinition()._getDvConfigOption().style);
            ChartStyleConverter._applyLineStyleFromStyleOption(ss, pv._getPlotDefinition()._getPlotAreaOption().style);
            ChartStyleConverter._applyLineStyleFromStyleOption(ss, pv._getTextOption().style);
            return ss;

        }

        public override void _refresh(IChartRenderer context)
        {
            // Empty text gives zero sizes, so nothing is measured.
            if (jmn.Length <= 0)
            {
                jmp = GeometryFactory.buildSize(0, 0);
                jmo = GeometryFactory.buildSize(0, 0);
            }
            else
            {
                // Clearing jmr makes BuildTextLayout rebuild from the current text before
                // measuring.
                jmr = null;
                jmq = false;
                IMeasureResult textMeasurer = BuildTextLayout()._measure(context, null);
                double strokeWidth = BuildLabelStyle().strokeWidth.Value;
                jmp = textMeasurer.Size.clone();
                jmo = textMeasurer.Size.clone();
                // jmo pads the text by the stroke on both sides, so text of 40x12 with stroke 1
                // gives 42x14.
                jmo.width += strokeWidth * 2;
                jmo.height += strokeWidth * 2;
            }
        }

        public override void Draw(IChartRenderer context)
        {
            if (jmn == "")
            {
                return;
            }
            // DrawContent runs as the group's drawing callback.
            context.drawGroup(null, null, null, DrawContent);
        }

        private void DrawContent(IChartRenderer context)
        {
            context.beginTransform();
            // The width is read before the label style is applied, so it is whatever stroke width
            // the renderer already holds.
            double strokeWidth = HashHelper._toNonNullNumber(context.strokeWidth, 0);
            StyleBuilder._applyAllStyle(context, BuildLabelStyle());
            IRectangle rectangle = _getRectangle();
            System.Collections.Generic.List<double> margin = GetLabelOffset();

            if (image != null)
            {
                double width = HashHelper._toNonNullNumber(image.width, 0) * ArrayExtensions.Get<double>(shapeScale, 0);
                double height = HashHelper._toNonNullNumber(image.height, 0) * ArrayExtensions.Get<double>(shapeScale, 1);
                // The image is drawn at the rectangle's top-left corner at its scaled size,
                // beneath the box and text.
                context.drawImage(image, rectangle.left, rectangle.top, width, height, null, null);
            }
            // Insetting by half the stroke and shrinking by a full stroke keeps a centred border
            // inside jmo. With left 10, offset 35 and stroke 2, x is 46 and the width is
            // jmo.width-2.
            context.drawRect(rectangle.left + ArrayExtensions.Get<double>(margin, 0) + strokeWidth / 2, rectangle.top + ArrayExtensions.Get<double>(margin, 1) + strokeWidth / 2, jmo.width - strokeWidth, jmo.height - strokeWidth, null, null);
            context.restoreTransform();
            // The text area starts a full stroke inside the border and uses the unpadded text size
            // jmp.
            var graphicsShapes = BuildTextLayout()._buildGraphicsShapes(GeometryFactory.buildRectangle(rectangle.left + ArrayExtensions.Get<double>(margin, 0) + strokeWidth, rectangle.top + ArrayExtensions.Get<double>(margin, 1) + strokeWidth, jmp.width, jmp.height));
            foreach (var graphicsShape in graphicsShapes)
            {
                graphicsShape.Draw(context);
            }
        }
    }

    /// <summary>
    /// Donut point label that passes measuring, sizing and drawing to its PointLabelElement and
    /// adds optional connecting lines.
    /// </summary>
    internal class ConnectedPointLabel<T0, T1> : ChartTextLabel<T0, T1>, IDataPointLabelView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILabelView, IRotatableLabelView, ITextLabelView, DataLabelView5 where T0 : DonutPointView where T1 : DataLabelOptions
    {
        private System.Collections.Generic.List<IPoint2> points;

        private readonly PointLabelElement labelElement;

        /// <summary>
        /// Polyline joining the label to its point; it is empty until a caller assigns it.
        /// </summary>
        public System.Collections.Generic.List<IPoint2> linePoints { get => points; set => points = value; }

        public ConnectedPointLabel(T0 owner, ITextContent point, T1 option, IStyle2 style) : base(owner, point, option)
        {
            linePoints = new System.Collections.Generic.List<IPoint2>();
            // The element uses the point's text as its id and the option's shape settings for
            // image, scale and centre.
            labelElement = PointLabelElement.CreateFromOptions(this, point.Text, style, option.shape);
        }

        public IPointView2 _getPointView()
        {
            return _owner;
        }

        /// <summary>
        /// Gives PointLabelElement access to the plot definition, image provider, text option and
        /// point colour.
        /// </summary>
        public DonutPointView _radialBarPointView()
        {
            return _owner;
        }

        public void _refresh(IChartRenderer context)
        {
            labelElement._refresh(context);
        }

        public ISize _getSize()
        {
            return labelElement._getShapeSize();
        }

        public IRectangle _getRectangle()
        {
            return labelElement._getRectangle();
        }

        protected override GrapeCity.DataVisualization.Options.TextOverflow _textOverflow()
        {
            return GrapeCity.DataVisualization.Options.TextOverflow.Clip;
        }

        protected override System.Nullable<GrapeCity.DataVisualization.Options.HAlign> __n061561183fa6cbfe57e03444()
        {
            return default(System.Nullable<GrapeCity.DataVisualization.Options.HAlign>);
        }

        protected override IStyle2 CreateTextStyle()
        {
            return StyleBuilder._buildStyle(default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<bool>));            
        }

        /// <summary>
        /// The text colour follows the owning point's colour, which also serves as the fallback
        /// stroke for connecting lines.
        /// </summary>
        protected override IColor GetTextFormat()
        {
            return _owner._getPointColor();
        }

        protected void DrawConnectingLines(IChartRenderer context, IRenderContext para)
        {
            var option = LabelOptions;
            
            // Nothing is drawn unless a connecting line style is configured.
            if (option.connectingLineStyle == null)
            {
                return;
            }
            context.beginTransform();
            BuildConnectingLineStyle(context);
            // Splits the points into parallel x and y lists for drawLines.
            context.drawLines(ArrayExtensions.Map<double, IPoint2>(linePoints, p => p.x), ArrayExtensions.Map<double, IPoint2>(linePoints, p => p.y), null, null);
            context.restoreTransform();
        }

        protected void BuildConnectingLineStyle(IChartRenderer context)
        {
            global :: System.Nullable<double> strokeWidth = default(double?);
            IStyle2 style = StyleBuilder._buildStyle(strokeWidth, null, strokeWidth, null, strokeWidth, null, default(System.Nullable<bool>));
            if (LabelOptions.connectingLineStyle != null)
            {
                var lineStyle = LabelOptions.connectingLineStyle;
                ChartStyleConverter._applyLineStyleFromStyleOption(style, lineStyle);
                // A line style with no stroke colour falls back to the point colour.
                if (style.stroke == null)
                {
                    style.stroke = GetTextFormat();
                }
                StyleBuilder._applyStyle(context, style);
            }
        }

        /// <summary>
        /// Connecting lines are drawn first, and only when there is text, so the label box is
        /// painted after them.
        /// </summary>
        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer context, IRenderContext para)
        {
            if (__text != null)
            {
                DrawConnectingLines(context, para);
            }
            labelElement.Draw(context);
        }
    }
}
