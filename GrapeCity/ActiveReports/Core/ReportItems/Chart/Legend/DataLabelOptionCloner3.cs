/*
 * Copies an IDataLabelBar. A source that implements ICloneable clones itself. Otherwise a new
 * DataLabelOptions2 is built with no JSON and the source's strict mode, given the source's option,
 * and filled by the shared data-label copier plus the bar-specific fields.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataLabelOptionCloner3 : ICloner<IDataLabelBar>
	{
		public IDataLabelBar _cloneOf(IDataLabelBar src)
		{
			if (src is ICloneable<IDataLabelBar>)
			{
				return (src as ICloneable<IDataLabelBar>).clone();
			}
			var arg = src as IStrictModeOption;
			JsonElement? json = null;
			bool? strict = arg == null ? (bool?)null : arg._strictMode;
			var dst = new DataLabelOptions2(json, strict);
			dst._setOption(src.option());
			_copy(src, dst);
			return dst;
		}

		private void _copy(IDataLabelBar src, IDataLabelBar dst)
		{
			DataLabelOptionCloner._dataLabelOptionCloneMaker.Copy(src, dst);
			dst.hAlign = src.hAlign;
			dst.shape = src.shape;
			dst.offset = src.offset;
			dst.vAlign = src.vAlign;
			dst.angle = src.angle;
			// The connecting line style goes through the style cloner rather than being assigned,
			// and a null style stays null.
			dst.connectingLineStyle = src.connectingLineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(src.connectingLineStyle);
		}
	}
}
