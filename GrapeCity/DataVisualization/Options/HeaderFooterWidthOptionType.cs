namespace GrapeCity.DataVisualization.Options
{
	/// <summary>
	/// Width option with a single member, Auto, which is also the default.
	/// </summary>
	internal enum HeaderFooterWidthOptionType
	{
		Auto,
	}
}
