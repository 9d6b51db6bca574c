/*
 * Holds one step of a path as a type code plus integer indices. Parse builds it from text made of
 * a letter prefix, an underscore and comma-separated numbers, and ToString writes it back as text.
 */
using System;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal struct PathItem
	{
		internal PathItemType ItemType;

		internal int[] Indices;

		internal bool IsRegion
		{
			get
			{
				return ItemType == PathItemType.Region;
			}
		}

		internal PathItem(PathItemType itemType, int[] indices)
		{
			ItemType = itemType;
			Indices = indices;
		}

		internal static PathItem Parse(string value)
		{
			string[] strArray = value.Split(new char[] { '_' });
			// The letters R, C, G, M, S and T become enum values 1 through 6, and any other prefix
			// becomes 0.
			var pathItemType = (PathItemType)(strArray[0].Equals("R") ? 1 : (strArray[0].Equals("C") ? 2 : (strArray[0].Equals("G") ? 3 : (strArray[0].Equals("M") ? 4 : (strArray[0].Equals("S") ? 5 : (strArray[0].Equals("T") ? 6 : 0))))));
			// Only Region, Group and Member read a second segment, and empty parts are dropped, so
			// "3,,4" gives [3, 4].
			int[] numArray = (pathItemType == PathItemType.Region || pathItemType == PathItemType.Group || pathItemType == PathItemType.Member ? strArray[1].Split(new char[] { ',' }).Where((string part) => part.Length > 0).Select<string, int>(int.Parse).ToArray<int>() : new int[0]);
			return new PathItem(pathItemType, numArray);
		}

		public override string ToString()
		{
			// When Indices is null, only the type name and a trailing underscore are written.
			return string.Format("{0}_", ItemType) + string.Join<int>("_", Indices ?? new int[0]);
		}
	}
}
