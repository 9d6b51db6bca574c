/*
 * An axis tick label placed at an explicit point and drawn rotated about a center. A caller sets
 * the location, center and angle in degrees, then calls _layout, which measures the text and
 * builds a rotated text shape. _draw only paints that stored shape, so drawing before a successful
 * layout shows nothing.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class RotatedAxisLabel : ChartTickLabel, ILocatedLabel, IRotatableLabel, IView, IInterfaceQueryable, ITextLabelView
	{
		private ITextShape _labelView;
		private IPoint2 _location;
		private IPoint2 _center;
		private double _degree = 0;
		
		public RotatedAxisLabel(ChartAxisBase2 builder, string valueString, double value)
			: base(builder, valueString, value)
		{
			
		}
		
		public IPoint2 _getLocation()
		{
			return _location;
		}
		public void _setLocation(IPoint2 location)
		{
			_location = location;
		}
		
		public IPoint2 _getCenter()
		{
			return _center;
		}
		public void _setCenter(IPoint2 center)
		{
			_center = center;
		}
		
		public double _getDegree()
		{
			return _degree;
		}
		public void _setDegree(double degree)
		{
			_degree = degree;
		}
		
		public void _layout(IChartRenderer renderContext, IRenderContext clientRectangle)
		{
			var location = _getLocation();
			// When the axis hides labels or no location is set, the method returns early and
			// leaves any earlier shape in place.
			if (GetOwner()._option().labels == AxisPosition.None || location == null)
				return;
				
		    var title = _title();
			var textStyle = _buildLabelTextStyle();
			var size = _measureLabelSingleLine(renderContext, title, textStyle).Size;
			// The angle is converted from degrees to radians and applied about the center, not
			// about the text box.
			var transform = TransformHelper._buildRotateMatrix(HashHelper._degreeToRadian(_getDegree()), _getCenter());
			// The location is the text box's bottom-left corner: a label 12 high at y 100 starts
			// at y 88.
			_labelView = new TextShape(title, location.x, location.y-size.height, size.width, size.height, textStyle, null, transform);
			
			
		}
		private IStyle2 _buildLabelTextStyle()
			{
				var textStyle = StyleBuilder._buildTextStyle(null, default(FontStyle?), ResourceStrings.LookupString("", 58167), ResourceStrings.LookupString("", 57876));
				ChartStyleConverter._applyTextStyleOption(textStyle, GetOwner()._option().labelStyle);
				return textStyle;
			}
		private IMeasureResult _measureLabelSingleLine(IChartRenderer renderContext, string text, IStyle2 textStyle)
			{
				// The label style is applied between beginTransform and restoreTransform, so the
				// text is measured in the label font.
				renderContext.beginTransform();
				
				StyleBuilder._applyAllStyle(renderContext, textStyle);
				
								var sz = renderContext.measureSingleLineString(text);
				renderContext.restoreTransform();
				return new MeasureResult(sz);
			}
		protected override void _draw(IChartRenderer renderContext, IRenderContext clientRectangle)
			{
				if (_labelView == null)
					return;
				
				_labelView.Draw(renderContext);
				
			}
	}
}
