/*
 * Represents a chart balloon shape that carries a text string plus optional text and background
 * style options. Changing the text through _setText marks the shape for refresh, and
 * _renderRefresh calls _refresh on the renderer only while that flag is set, then resets the flag
 * from a table value. Text and background styles are built by applying the options to clones of
 * static defaults, which are created once under a type-wide lock. The junction point is null until
 * bounds is assigned, and text measurement reuses a TextLabel created on first use.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class BalloonLabel : ShapeBase, IJunctionSource, IAttachmentAxis
	{
		public TextStyleOption textStyle
		{
			get
			{
				return textStyleOption;
			}

			set
			{
				textStyleOption = value;
			}
		}

		public StyleOption backgroundStyle
		{
			get
			{
				return backgroundStyleOption;
			}

			set
			{
				backgroundStyleOption = value;
			}
		}

		public BalloonLabel(string text)
		{
			labelText = text;
			needsRefresh = EmbeddedArrays.GetInt(1) != 0;
		}

		public string _getText()
		{
			return labelText;
		}

		public void _setText(string text)
		{
			int changed;
			// Only a string that differs from the current one is stored and triggers Invalidate,
			// so setting the same text again leaves the refresh flag as it is.
			if (labelText != text)
			{
				changed = 0;
			}
			else
			{
				changed = 1;
			}

			if (changed == 0)
			{
				labelText = text;
				Invalidate();
			}
		}

		protected void Invalidate()
		{
			// Invalidate gives needsRefresh the same value the constructor does, putting the shape
			// back into its initial refresh state.
			needsRefresh = EmbeddedArrays.GetInt(1) != 0;
		}

		protected override System.Collections.Generic.List<IPath> GetChildPaths()
		{
			// The single child path comes from an expression looked up from the resource strings
			// and is rebuilt on every call.
			IPath path = PathBuilder2._defaultPathBuilder._buildPathFromExpression(ResourceStrings.LookupString("", 57344));
			return new System.Collections.Generic.List<IPath>()
			{
				path
			};
		}

		private IStyle2 CreateTextStyle()
		{
			// Applies textStyle to the clone returned for the shared default rather than to
			// defaultTextStyle itself, which every BalloonLabel reads.
			IStyle2 style = StyleCloner._styleCloneMaker._cloneOf(GetDefaultTextStyle());
			ChartStyleConverter._applyTextStyleOption(style, textStyle);
			return style;
		}

		private IStyle2 CreateBackgroundStyle()
		{
			IStyle2 style = StyleCloner._styleCloneMaker._cloneOf(GetDefaultBackgroundStyle());
			ChartStyleConverter._applyDataLabelStyleFromStyleOption(style, backgroundStyle);
			return style;
		}

		public override IRectangle GetBoundingBox()
		{
			return bounds;
		}

		public override IPoint2 _junction(ITransformMatrix matrix, PointAttachmentInfo attachment)
		{
			// With no bounds yet there is nothing to attach to, so callers get null instead of a
			// point.
			if ((bounds == null ? 0 : 1) == 0)
			{
				return null;
			}

			// The local point is the balloon width divided by a table constant, paired with the
			// full balloon height, and is then mapped through the caller's matrix.
			return TransformHelper._transformPoint(matrix, GeometryFactory.buildPoint(GetBalloonWidth()/EmbeddedArrays.GetDouble(24), GetBalloonHeight()), null);
		}

		private ITextMeasurer GetTextMeasurer()
		{
			// Created on first call and reused afterwards, so the measurer keeps the text and text
			// style that were current at that moment.
			if ((textMeasurer == null ? 0 : 1) == 0)
			{
				textMeasurer = new TextLabel(labelText, CreateTextStyle(), (GrapeCity.DataVisualization.Options.TextOverflow) EmbeddedArrays.GetInt(0), (GrapeCity.DataVisualization.Options.HAlign) EmbeddedArrays.GetInt(1), (GrapeCity.DataVisualization.Options.VAlign) EmbeddedArrays.GetInt(1), default(System.Nullable<GrapeCity.DataVisualization.Options.HAlign>), null);
			}

			return textMeasurer;
		}

		public override void _renderRefresh(IChartRenderer renderer)
		{
			int refresh;
			// The renderer is asked to refresh only when needsRefresh is true, and the flag is
			// reassigned afterwards either way.
			if (needsRefresh)
			{
				refresh = 0;
			}
			else
			{
				refresh = 1;
			}

			if (refresh == 0)
			{
				_refresh(renderer);
			}

			needsRefresh = EmbeddedArrays.GetInt(0) != 0;
		}

		private double GetBalloonWidth()
		{
			return EmbeddedArrays.GetDouble(36);
		}

		private double GetBalloonHeight()
		{
			return EmbeddedArrays.GetDouble(37);
		}

		private IPoint2 GetTextCenter()
		{
			return GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(38), EmbeddedArrays.GetDouble(38));
		}

		private IRectangle GetBalloonPathBounds()
		{
			System.Collections.Generic.List<double> box = MarkerPaths.PathBalloonBBox;
			// The four rectangle arguments are entries of MarkerPaths.PathBalloonBBox, chosen by
			// table indices.
			return GeometryFactory.buildRectangle(ArrayExtensions.Get<double>(box, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get<double>(box, EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<double>(box, EmbeddedArrays.GetInt(2)), ArrayExtensions.Get<double>(box, EmbeddedArrays.GetInt(14)));
		}

		/// <summary>
		/// Synchronized on a static method locks on the type, so concurrent first calls build only
		/// one shared default.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		private static IStyle2 GetDefaultBackgroundStyle()
		{
			if ((defaultBackgroundStyle == null ? 0 : 1) == 0)
			{
				defaultBackgroundStyle = StyleBuilder._buildStyle(default(System.Nullable<double>), ResourceStrings.LookupString("", 61310), default(System.Nullable<double>), ResourceStrings.LookupString("", 62676), new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), null, new System.Nullable<bool>(EmbeddedArrays.GetInt(0) != 0));
			}

			return defaultBackgroundStyle;
		}

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		private static IStyle2 GetDefaultTextStyle()
		{
			if ((defaultTextStyle == null ? 0 : 1) == 0)
			{
				defaultTextStyle = StyleBuilder._buildTextStyle(null, default(System.Nullable<GrapeCity.DataVisualization.Chart.FontStyle>), ResourceStrings.LookupString("", 58600), ResourceStrings.LookupString("", 62232));
			}

			return defaultTextStyle;
		}

		private ITextMeasurer textMeasurer;
		private string labelText;
		private ISize measuredSize;
		private IRectangle bounds;
		private ITransformMatrix pathTransform;
		private ITransformMatrix inversePathTransform;
		private bool needsRefresh;
		private TextStyleOption textStyleOption;
		private StyleOption backgroundStyleOption;
		private static IStyle2 defaultBackgroundStyle;
		private static IStyle2 defaultTextStyle;
	}
}
