/*
 * Supplies the Huffman tables and helpers of a deflate-format compressor. The static constructor
 * fills the fixed literal/length and distance code tables, the length and distance base and
 * extra-bit tables and the code-length order, then builds trees from the fixed codes. Code tables
 * are fjx arrays: the code here reads b as a bit length and a as the code bits. CreateCodeTable
 * turns lengths into canonical codes, and BuildTree turns a table into a HuffmanNode tree.
 * LimitCodeLengths derives capped lengths from frequencies, SplitLength and SplitDistance map
 * match values to symbol plus extra bits, and RunLengthEncode packs a length sequence using
 * symbols 16, 17 and 18.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	
	internal sealed class HuffmanTables
	{
		/// <summary>
		/// Indexed by literal/length symbol 0..287; distances use 32 five-bit entries below.
		/// </summary>
		internal static fjx[] FixedLiteralCodes;
		internal static fjx[] FixedDistanceCodes;
		internal static HuffmanTrees FixedTrees;
		/// <summary>
		/// Position-to-symbol order for the 19 code-length-code lengths; every position is assigned
		/// below, though not in index order.
		/// </summary>
		internal static readonly int[] CodeLengthOrder;
		/// <summary>
		/// Indexed by length symbol minus 257, so 29 entries cover symbols 257..285, with ascending
		/// bases that SplitLength binary-searches.
		/// </summary>
		internal static readonly int[] LengthBase;
		internal static readonly int[] LengthExtraBits;
		internal static readonly int[] DistanceBase;
		internal static readonly int[] DistanceExtraBits;
		static HuffmanTables()
		{
			HuffmanTables.FixedLiteralCodes = new fjx[288];
			{
				// Symbols 0..143 get the 8-bit codes 48..191, leaving 192..199 for symbols
				// 280..287, so the 8-bit range is filled without overlap.
				for (int symbol = 0; symbol <= 143; symbol++)
				{
					HuffmanTables.FixedLiteralCodes[symbol].a = 48 + symbol;
					HuffmanTables.FixedLiteralCodes[symbol].b = 8;
				}
				for (int symbol = 144; symbol <= 255; symbol++)
				{
					HuffmanTables.FixedLiteralCodes[symbol].a = 400 + symbol - 144;
					HuffmanTables.FixedLiteralCodes[symbol].b = 9;
				}
				for (int symbol = 256; symbol <= 279; symbol++)
				{
					HuffmanTables.FixedLiteralCodes[symbol].a = symbol - 256;
					HuffmanTables.FixedLiteralCodes[symbol].b = 7;
				}
				for (int symbol = 280; symbol <= 287; symbol++)
				{
					HuffmanTables.FixedLiteralCodes[symbol].a = 192 + symbol - 280;
					HuffmanTables.FixedLiteralCodes[symbol].b = 8;
				}
				HuffmanTables.CodeLengthOrder = new int[19];
				HuffmanTables.CodeLengthOrder[0] = 16;
				HuffmanTables.CodeLengthOrder[1] = 17;
				HuffmanTables.CodeLengthOrder[2] = 18;
				HuffmanTables.CodeLengthOrder[18] = 15;
				HuffmanTables.CodeLengthOrder[15] = 2;
				HuffmanTables.CodeLengthOrder[16] = 14;
				HuffmanTables.CodeLengthOrder[17] = 1;
				HuffmanTables.CodeLengthOrder[3] = 0;
				HuffmanTables.CodeLengthOrder[12] = 12;
				HuffmanTables.CodeLengthOrder[13] = 3;
				HuffmanTables.CodeLengthOrder[14] = 13;
				HuffmanTables.CodeLengthOrder[4] = 8;
				HuffmanTables.CodeLengthOrder[5] = 7;
				HuffmanTables.CodeLengthOrder[6] = 9;
				HuffmanTables.CodeLengthOrder[7] = 6;
				HuffmanTables.CodeLengthOrder[8] = 10;
				HuffmanTables.CodeLengthOrder[9] = 5;
				HuffmanTables.CodeLengthOrder[10] = 11;
				HuffmanTables.CodeLengthOrder[11] = 4;
				HuffmanTables.LengthBase = new int[]
				{
					3,
					4,
					5,
					6,
					7,
					8,
					9,
					10,
					11,
					13,
					15,
					17,
					19,
					23,
					27,
					31,
					35,
					43,
					51,
					59,
					67,
					83,
					99,
					115,
					131,
					163,
					195,
					227,
					258
				};
				// Entries 0..7 and 28 stay 0; the loop raises the count every fourth index, so
				// 8..11 get 1 and 24..27 get 5.
				HuffmanTables.LengthExtraBits = new int[29];
				int lengthBits = 0;
				for (int index = 8; index < 28; index++)
				{
					bool flag = index % 4 == 0;
					if (flag)
					{
						lengthBits++;
					}
					HuffmanTables.LengthExtraBits[index] = lengthBits;
				}
				HuffmanTables.DistanceBase = new int[]
				{
					1,
					2,
					3,
					4,
					5,
					7,
					9,
					13,
					17,
					25,
					33,
					49,
					65,
					97,
					129,
					193,
					257,
					385,
					513,
					769,
					1025,
					1537,
					2049,
					3073,
					4097,
					6145,
					8193,
					12289,
					16385,
					24577
				};
				// Entries 0..3 stay 0; pairs from 4 step up, so 4 and 5 get 1 and 28 and 29 get
				// 13.
				HuffmanTables.DistanceExtraBits = new int[30];
				int distanceBits = 0;
				for (int index = 4; index < 30; index++)
				{
					bool flag2 = index % 2 == 0;
					if (flag2)
					{
						distanceBits++;
					}
					HuffmanTables.DistanceExtraBits[index] = distanceBits;
				}
				HuffmanTables.FixedDistanceCodes = new fjx[32];
				for (int symbol = 0; symbol <= 31; symbol++)
				{
					HuffmanTables.FixedDistanceCodes[symbol].a = symbol;
					HuffmanTables.FixedDistanceCodes[symbol].b = 5;
				}
				// Must come last, because BuildTree reads both fixed code tables filled above.
				HuffmanTables.FixedTrees = HuffmanTables.BuildTrees(HuffmanTables.FixedLiteralCodes, HuffmanTables.FixedDistanceCodes);
			}
		}
		
		/// <summary>
		/// Dot product of counts and lengths, for example counts {2,3} and lengths {4,5} give 23;
		/// lengths needs at least counts.Length entries.
		/// </summary>
		internal static int SumProducts(int[] counts, int[] lengths)
		{
			int sum = 0;
			int i = 0;
			while (i < counts.Length)
			{
				sum += counts[i] * lengths[i];
				
				i++;
			}
			return sum;
		}
		
		/// <summary>
		/// Cost in bits of the counted symbols under the fixed codes, without extra bits; more than
		/// 288 literal or 32 distance counts would index past the tables.
		/// </summary>
		internal static int CalculateBitLength(int[] literalCounts, int[] distanceCounts)
		{
			int sum = 0;
			int i = 0;
			while (i < literalCounts.Length)
			{
				sum += literalCounts[i] * HuffmanTables.FixedLiteralCodes[i].b;
				
				i++;
			}
			int j;
			for (j = 0; j < distanceCounts.Length; j++)
			{
				sum += distanceCounts[j] * HuffmanTables.FixedDistanceCodes[j].b;
			}
			return sum;
		}
		
		/// <summary>
		/// Copies the lengths into a fresh table, and AssignCanonicalCodes then fills in the
		/// matching code bits.
		/// </summary>
		internal static fjx[] CreateCodeTable(int[] lengths)
		{
			fjx[] codes = new fjx[lengths.Length];
			int i = 0;
			while (i < lengths.Length)
			{
				codes[i].b = lengths[i];
				
				i++;
			}
			HuffmanTables.AssignCanonicalCodes(codes);
			return codes;
		}
		
		/// <summary>
		/// Needs a non-empty table. Codes of each length are consecutive in symbol order, and each
		/// length starts just after the previous length's codes, doubled. For example, lengths
		/// {2,1,3,3} give codes 2, 0, 6 and 7.
		/// </summary>
		internal static void AssignCanonicalCodes(fjx[] codes)
		{
			int maxLength = codes[0].b;
			int i = 1;
			while (i < codes.Length)
			{
				bool flag = maxLength < codes[i].b;
				if (flag)
				{
					maxLength = codes[i].b;
				}
				
				i++;
			}
			int[] lengthCounts = new int[maxLength + 1];
			int j = 0;
			while (j < codes.Length)
			{
				lengthCounts[codes[j].b]++;
				
				j++;
			}
			int[] nextCodes = new int[maxLength + 1];
			// Zero-length entries are unused symbols; counting them would shift every length-1
			// code.
			lengthCounts[0] = 0;
			int code = 0;
			for (int k = 1; k <= maxLength; k++)
			{
				// The addition binds before the shift, so this is (code + count) << 1.
				code = code + lengthCounts[k - 1] << 1;
				nextCodes[k] = code;
			}
			int symbol = 0;
			while (symbol < codes.Length)
			{
				int length = codes[symbol].b;
				bool flag2 = length != 0;
				if (flag2)
				{
					codes[symbol].a = nextCodes[length];
					nextCodes[length]++;
				}
				
				symbol++;
			}
		}
		
		internal static HuffmanTrees BuildTrees(fjx[] literalCodes, fjx[] distanceCodes)
		{
			return new HuffmanTrees
			{
				Literals = HuffmanTables.BuildTree(literalCodes),
				Distances = HuffmanTables.BuildTree(distanceCodes)
			};
		}
		
		/// <summary>
		/// Collects only symbols with a non-zero length, then splits them from the root. With none,
		/// the root is an inner node without children.
		/// </summary>
		internal static HuffmanNode BuildTree(fjx[] codes)
		{
			HuffmanTables.LeafEntry[] entries = new HuffmanTables.LeafEntry[codes.Length];
			int count = 0;
			int i = 0;
			while (i < codes.Length)
			{
				bool flag = codes[i].b > 0;
				if (flag)
				{
					HuffmanTables.LeafEntry entry;
					entry.Code = codes[i];
					entry.Index = (ushort)i;
					entries[count++] = entry;
				}
				
				i++;
			}
			return HuffmanTables.BuildSubtree(entries, count, 0, 0);
		}
		
		/// <summary>
		/// Builds the node for path code at depth: an entry whose whole code equals that path
		/// becomes the leaf, and the rest go left or right by their next bit. Each call allocates
		/// two arrays of size count.
		/// </summary>
		private static HuffmanNode BuildSubtree(HuffmanTables.LeafEntry[] entries, int count, int code, int depth)
		{
			HuffmanTables.LeafEntry[] leftEntries = new HuffmanTables.LeafEntry[count];
			HuffmanTables.LeafEntry[] rightEntries = new HuffmanTables.LeafEntry[count];
			HuffmanNode node = new HuffmanNode();
			node.IsLeaf = false;
			int rightCount = 0;
			int leftCount = 0;
			for (int i = 0; i < count; i++)
			{
				HuffmanTables.LeafEntry entry = entries[i];
				bool flag = entry.Code.b == depth && entry.Code.a == code;
				if (flag)
				{
					node.IsLeaf = true;
					node.Symbol = entry.Index;
				}
				else
				{
					// Reads the entry's bit just below depth. For example, code 6 with length 3 at
					// depth 1 shifts by 1, and (6>>1)&1 = 1 sends it right.
					bool flag2 = ((entry.Code.a >> (entry.Code.b - depth - 1)) & 1) != 0;
					if (flag2)
					{
						rightEntries[rightCount++] = entry;
					}
					else
					{
						leftEntries[leftCount++] = entry;
					}
				}
			}
			bool flag3 = !node.IsLeaf;
			if (flag3)
			{
				bool flag4 = leftCount > 0;
				if (flag4)
				{
					node.Left = HuffmanTables.BuildSubtree(leftEntries, leftCount, code << 1, depth + 1);
				}
				bool flag5 = rightCount > 0;
				if (flag5)
				{
					node.Right = HuffmanTables.BuildSubtree(rightEntries, rightCount, code << 1 | 1, depth + 1);
				}
			}
			return node;
		}
		
		/// <summary>
		/// Symbol must be 257..285; for example, 265 gives base 11 with 1 extra bit.
		/// </summary>
		internal static void GetLengthInfo(int symbol, out int baseLength, out int extraBits)
		{
			baseLength = HuffmanTables.LengthBase[symbol - 257];
			extraBits = HuffmanTables.LengthExtraBits[symbol - 257];
		}
		
		/// <summary>
		/// Finds the largest base not above length. For example, 12 is not found, the insertion
		/// point 9 becomes 8, so the result is symbol 265, extra value 1 and 1 extra bit; 258 is
		/// found exactly as symbol 285 with 0 bits.
		/// </summary>
		internal static void SplitLength(int length, out int symbol, out int extraValue, out int extraBits)
		{
			int index = Array.BinarySearch<int>(HuffmanTables.LengthBase, length);
			bool flag = index < 0;
			if (flag)
			{
				// The complement of a miss is the index of the first larger base, so one less is
				// the bucket holding length; below 3 this becomes -1.
				index = ~index - 1;
			}
			symbol = index + 257;
			extraValue = length - HuffmanTables.LengthBase[index];
			extraBits = HuffmanTables.LengthExtraBits[index];
		}
		
		/// <summary>
		/// Same search over distance bases. For example, 6 falls in bucket 4 (base 5), giving extra
		/// value 1 in 1 bit.
		/// </summary>
		internal static void SplitDistance(int distance, out int symbol, out int extraValue, out int extraBits)
		{
			int index = Array.BinarySearch<int>(HuffmanTables.DistanceBase, distance);
			bool flag = index < 0;
			if (flag)
			{
				index = ~index - 1;
			}
			symbol = index;
			extraValue = distance - HuffmanTables.DistanceBase[index];
			extraBits = HuffmanTables.DistanceExtraBits[index];
		}
		
		internal static int[] LimitCodeLengths(int[] frequencies, int maxLength)
		{
			return HuffmanTables.LengthLimiter.ComputeLengths(frequencies, maxLength);
		}
		
		internal static int[] LimitCodeLengthsTo15(int[] frequencies)
		{
			return HuffmanTables.LengthLimiter.ComputeLengths(frequencies, 15);
		}
		
		/// <summary>
		/// Width of the value that RunLengthEncode writes after each repeat symbol.
		/// </summary>
		internal static int GetRepeatExtraBits(int symbol)
		{
			int result;
			switch (symbol)
			{
			case 16:
				result = 2;
				break;
			case 17:
				result = 3;
				break;
			case 18:
				result = 7;
				break;
			default:
				result = 0;
				break;
			}
			return result;
		}
		
		/// <summary>
		/// Output interleaves plain lengths with repeat symbols, each repeat symbol followed by its
		/// extra value: 16 repeats the previous length, and 17 and 18 encode zero runs.
		/// </summary>
		internal static int[] RunLengthEncode(int[] lengths, int offset, int count)
		{
			IntList list = new IntList();
			int i = 0;
			while (i < count)
			{
				bool flag = lengths[offset + i] != 0;
				if (flag)
				{
					int value = lengths[offset + i++];
					list.Add(value);
					int repeat = 0;
					// Looks ahead at most 6 copies of the value just emitted, the most one 16 can
					// cover.
					while (i + repeat < count && repeat < 6)
					{
						bool flag2 = lengths[offset + i + repeat] != value;
						if (flag2)
						{
							break;
						}
						repeat++;
					}
					// For example, {5,5,5,5,5} gives 5, then 16 with value 1, that is four copies.
					// Shorter runs are not skipped and are emitted on later passes.
					bool flag3 = repeat >= 3;
					if (flag3)
					{
						list.Add(16);
						list.Add(repeat - 3);
						i += repeat;
					}
				}
				else
				{
					// Counts the zero run starting at i, stopping at the end, at a non-zero length
					// or at 138.
					int zeros = 0;
					while (true)
					{
						zeros++;
						bool flag5 = i + zeros >= count;
						if (flag5)
						{
							break;
						}
						bool flag6 = zeros >= 138;
						if (flag6)
						{
							break;
						}
						bool flag7 = lengths[offset + i + zeros] != 0;
						if (flag7)
						{
							break;
						}
					}
					// Runs of 1 or 2 are written as plain zeros, 3..10 as 17 with run-3, and
					// 11..138 as 18 with run-11; for example, 20 zeros give 18, 9.
					bool flag8 = zeros < 3;
					if (flag8)
					{
						bool flag9 = zeros >= 1;
						if (flag9)
						{
							list.Add(0);
						}
						bool flag10 = zeros >= 2;
						if (flag10)
						{
							list.Add(0);
						}
					}
					else
					{
						bool flag11 = zeros < 11;
						if (flag11)
						{
							list.Add(17);
							list.Add(zeros - 3);
						}
						else
						{
							list.Add(18);
							list.Add(zeros - 11);
						}
					}
					i += zeros;
				}
			}
			return list.ToArray();
		}
		
		private sealed class LengthLimiter
		{
			/// <summary>
			/// Sorts frequencies with their symbol indices, drops zeros, and maps the lengths back
			/// so that unused symbols get 0. A single used symbol gets length 1.
			/// </summary>
			internal static int[] ComputeLengths(int[] frequencies, int maxLength)
			{
				int[] indices = new int[frequencies.Length];
				int i = 0;
				while (i < frequencies.Length)
				{
					indices[i] = i;
					
					i++;
				}
				int[] sorted = new int[frequencies.Length];
				Array.Copy(frequencies, sorted, frequencies.Length);
				// Keys and items are sorted together, so indices[k] is the original symbol of
				// sorted[k].
				Array.Sort<int, int>(sorted, indices);
				int firstNonZero;
				for (firstNonZero = 0; firstNonZero < sorted.Length; firstNonZero++)
				{
					bool flag = sorted[firstNonZero] != 0;
					if (flag)
					{
						break;
					}
				}
				int[] nonZero = new int[sorted.Length - firstNonZero];
				Array.Copy(sorted, firstNonZero, nonZero, 0, nonZero.Length);
				int[] lengths;
				bool flag2 = nonZero.Length == 0;
				if (flag2)
				{
					lengths = new int[0];
				}
				else
				{
					bool flag3 = nonZero.Length == 1;
					if (flag3)
					{
						lengths = new int[]
						{
							1
						};
					}
					else
					{
						lengths = HuffmanTables.LengthLimiter.PackageMerge(nonZero, maxLength);
					}
				}
				int[] result = new int[frequencies.Length];
				for (int j = 0; j < lengths.Length; j++)
				{
					result[indices[j + firstNonZero]] = lengths[j];
				}
				return result;
			}
			
			/// <summary>
			/// Weights arrive ascending. lists[k] holds the weights merged with the pair sums from
			/// level k-1; the walk then goes down from the top level, giving a leaf one more bit
			/// for each level where it is picked. For example, weights {1,2,3} with maxLength 2
			/// give lengths {2,2,1}.
			/// </summary>
			private static int[] PackageMerge(int[] weights, int maxLength)
			{
				int count = weights.Length;
				int[][] lists = new int[maxLength][];
				lists[0] = weights;
				// Pairs adjacent items; an odd last item is left out of the packages.
				int[] packages = new int[weights.Length / 2];
				for (int i = 0; i < packages.Length; i++)
				{
					packages[i] = weights[i * 2] + weights[i * 2 + 1];
				}
				int level = 1;
				while (level < maxLength)
				{
					int[] merged = HuffmanTables.LengthLimiter.Merge(packages, weights);
					lists[level] = merged;
					packages = new int[merged.Length / 2];
					for (int i = 0; i < packages.Length; i++)
					{
						packages[i] = merged[i * 2] + merged[i * 2 + 1];
					}
					level++;
				}
				int[] lengths = new int[count];
				// The top level takes the first 2(n-1) items; the packages among them fix how many
				// items the next level down takes.
				int active = count - 1;
				for (int current = maxLength - 1; current >= 0; current--)
				{
					int[] list = lists[current];
					int packageCount = 0;
					int leaf = 0;
					for (int j = 0; j < active * 2; j++)
					{
						// Leaves are told from packages by value, which relies on Merge placing
						// equal weights before packages.
						bool flag = leaf < weights.Length && weights[leaf] == list[j];
						if (flag)
						{
							lengths[leaf]++;
							leaf++;
						}
						else
						{
							packageCount++;
						}
					}
					active = packageCount;
				}
				return lengths;
			}
			
			private static int[] Merge(int[] first, int[] second)
			{
				int[] array = new int[first.Length + second.Length];
				int i = 0;
				int j = 0;
				while (i < first.Length && j < second.Length)
				{
					// On a tie the item from second (the weights) is taken first.
					array[i + j] = ((first[i] >= second[j]) ? second[j++] : first[i++]);
				}
				while (i < first.Length)
				{
					array[i + j] = first[i++];
				}
				while (j < second.Length)
				{
					array[i + j] = second[j++];
				}
				return array;
			}
		}
		
		/// <summary>
		/// Pairs a code with its symbol, kept as ushort for HuffmanNode.Symbol.
		/// </summary>
		private struct LeafEntry
		{
			internal fjx Code;
			internal ushort Index;
		}
	}
}
