/*
 * Builds one process-wide table that maps string keys to ordered lists of strings, with every key
 * and every list element fetched from ResourceStrings.LookupString by a numeric ID. The static
 * field creates the only instance through the private constructor. That constructor allocates the
 * dictionary and then fills it through 48 calls to DictionaryExtensions.set. Nothing in this class
 * reads the table back; callers reach it through defaultExcelPattern.pattern and index it by key
 * string. Because the table is built once, every caller shares the same Dictionary and the same
 * List objects, so a change made by one caller is seen by all others.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// The class is internal and its only constructor is private, so the one instance held in
	/// defaultExcelPattern is the only way to get at the table from elsewhere in the assembly.
	/// </summary>
	internal class ExcelPatterns
	{
		/// <summary>
		/// A static field initializer, so the table is built before the class is first used, and it
		/// is built once per application domain. If any lookup in InitializePatterns throws, the
		/// runtime wraps the exception in a TypeInitializationException, and later attempts to use
		/// the class fail the same way. The field is readonly, but only the reference is fixed: the
		/// dictionary behind it can still be changed.
		/// </summary>
		public static readonly ExcelPatterns defaultExcelPattern = new ExcelPatterns();

		/// <summary>
		/// The setter is public, so code that holds the shared instance can replace the whole
		/// dictionary, and every later reader then sees the replacement. Keys use the default
		/// string comparer, which is ordinal and case-sensitive. A caller must therefore pass
		/// exactly the string that the resource lookup produced for a key, or use TryGetValue and
		/// ContainsKey to handle keys that are not present.
		/// </summary>
		public Dictionary<string, List<string>> pattern { get; set; }

		/// <summary>
		/// Private, so no instance other than defaultExcelPattern can be created; the static field
		/// initializer is the only caller.
		/// </summary>
		private ExcelPatterns()
		{
			// The dictionary must exist before InitializePatterns runs, because every set call in
			// that method writes into this property; reversing these two lines would hand set a
			// null dictionary.
			pattern = new Dictionary<string, List<string>>();
			// Runs once, during construction. Afterwards the table holds whatever the 48 set calls
			// left in it; if two IDs resolve to the same key string, what ends up stored for that
			// key depends on how DictionaryExtensions.set handles an existing key.
			InitializePatterns();
		}

		/// <summary>
		/// Fills the table as a flat series of set calls, each pairing one key ID with a newly
		/// built list of value IDs. The lists keep the order written here, and each call builds its
		/// own List, so two keys never share one list object even where their values overlap. Many
		/// value IDs recur across entries; for example, 58151 appears in the lists for the key IDs
		/// 57597, 62055, 63084, 59885, 63041, 57716, 62758, 61353, 59374 and 59850. Each of those
		/// appearances is a separate lookup.
		/// </summary>
		private void InitializePatterns()
		{
			// Worked case: indexing pattern with the string that LookupString returns for 57810
			// yields a two-element list, holding the string for 58386 at index 0 and the string
			// for 63295 at index 1.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 57810), new List<string>
			{
				ResourceStrings.LookupString("", 58386),
				ResourceStrings.LookupString("", 63295)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 57597), new List<string>
			{
				ResourceStrings.LookupString("", 63163),
				ResourceStrings.LookupString("", 58151)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 58014), new List<string>
			{
				ResourceStrings.LookupString("", 63387),
				ResourceStrings.LookupString("", 62821)
			});
			// A seven-element list; value IDs 59396, 60217 and 60544 appear here in this order,
			// and they recur elsewhere in later entries, such as the one for 58331.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 58082), new List<string>
			{
				ResourceStrings.LookupString("", 58814),
				ResourceStrings.LookupString("", 62275),
				ResourceStrings.LookupString("", 59945),
				ResourceStrings.LookupString("", 60882),
				ResourceStrings.LookupString("", 59396),
				ResourceStrings.LookupString("", 60217),
				ResourceStrings.LookupString("", 60544)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62055), new List<string>
			{
				ResourceStrings.LookupString("", 63647),
				ResourceStrings.LookupString("", 58151),
				ResourceStrings.LookupString("", 61348),
				ResourceStrings.LookupString("", 60882),
				ResourceStrings.LookupString("", 59729),
				ResourceStrings.LookupString("", 63004)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 61938), new List<string>
			{
				ResourceStrings.LookupString("", 63299),
				ResourceStrings.LookupString("", 58857),
				ResourceStrings.LookupString("", 59504),
				ResourceStrings.LookupString("", 60802)
			});
			// A list of exactly one element, holding the string for 58646. Callers that index into
			// a list must not assume it has more than one element; single-element lists also
			// appear for 63629, 63727, 58788, 59939, 60425, 59631 and 61313.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62976), new List<string>
			{
				ResourceStrings.LookupString("", 58646)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 61293), new List<string>
			{
				ResourceStrings.LookupString("", 57898),
				ResourceStrings.LookupString("", 57422)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 63084), new List<string>
			{
				ResourceStrings.LookupString("", 58960),
				ResourceStrings.LookupString("", 63647),
				ResourceStrings.LookupString("", 60581),
				ResourceStrings.LookupString("", 58151)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 57736), new List<string>
			{
				ResourceStrings.LookupString("", 63428),
				ResourceStrings.LookupString("", 61751),
				ResourceStrings.LookupString("", 62835),
				ResourceStrings.LookupString("", 62611)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 59877), new List<string>
			{
				ResourceStrings.LookupString("", 63704),
				ResourceStrings.LookupString("", 60000)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 57780), new List<string>
			{
				ResourceStrings.LookupString("", 62054),
				ResourceStrings.LookupString("", 59887)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 63629), new List<string>
			{
				ResourceStrings.LookupString("", 61187)
			});
			// A ten-element list. Its IDs 57433 and 61355 also appear in the long list for 62493,
			// but as separate List objects.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 57367), new List<string>
			{
				ResourceStrings.LookupString("", 59670),
				ResourceStrings.LookupString("", 59759),
				ResourceStrings.LookupString("", 60896),
				ResourceStrings.LookupString("", 59804),
				ResourceStrings.LookupString("", 59780),
				ResourceStrings.LookupString("", 63102),
				ResourceStrings.LookupString("", 63227),
				ResourceStrings.LookupString("", 57433),
				ResourceStrings.LookupString("", 57639),
				ResourceStrings.LookupString("", 61355)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 63727), new List<string>
			{
				ResourceStrings.LookupString("", 61070)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 63354), new List<string>
			{
				ResourceStrings.LookupString("", 61494),
				ResourceStrings.LookupString("", 62311)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 59286), new List<string>
			{
				ResourceStrings.LookupString("", 58782),
				ResourceStrings.LookupString("", 60177)
			});
			// A seventeen-element list, one of the longer entries. Order matters to any caller
			// that picks by index; for example, index 0 holds the string for 62909, and the last
			// index, 16, holds the string for 60882.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 58331), new List<string>
			{
				ResourceStrings.LookupString("", 62909),
				ResourceStrings.LookupString("", 61959),
				ResourceStrings.LookupString("", 61827),
				ResourceStrings.LookupString("", 61104),
				ResourceStrings.LookupString("", 58699),
				ResourceStrings.LookupString("", 63004),
				ResourceStrings.LookupString("", 59847),
				ResourceStrings.LookupString("", 61348),
				ResourceStrings.LookupString("", 59945),
				ResourceStrings.LookupString("", 58055),
				ResourceStrings.LookupString("", 61122),
				ResourceStrings.LookupString("", 57639),
				ResourceStrings.LookupString("", 59793),
				ResourceStrings.LookupString("", 59396),
				ResourceStrings.LookupString("", 60217),
				ResourceStrings.LookupString("", 60544),
				ResourceStrings.LookupString("", 60882)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 59885), new List<string>
			{
				ResourceStrings.LookupString("", 57835),
				ResourceStrings.LookupString("", 60581),
				ResourceStrings.LookupString("", 58151),
				ResourceStrings.LookupString("", 58269),
				ResourceStrings.LookupString("", 61355),
				ResourceStrings.LookupString("", 61650)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62719), new List<string>
			{
				ResourceStrings.LookupString("", 60871),
				ResourceStrings.LookupString("", 57433),
				ResourceStrings.LookupString("", 62400),
				ResourceStrings.LookupString("", 58844),
				ResourceStrings.LookupString("", 63201),
				ResourceStrings.LookupString("", 61896),
				ResourceStrings.LookupString("", 58269),
				ResourceStrings.LookupString("", 60214)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62010), new List<string>
			{
				ResourceStrings.LookupString("", 61354),
				ResourceStrings.LookupString("", 59888),
				ResourceStrings.LookupString("", 60816),
				ResourceStrings.LookupString("", 61751),
				ResourceStrings.LookupString("", 60882),
				ResourceStrings.LookupString("", 57639),
				ResourceStrings.LookupString("", 62479),
				ResourceStrings.LookupString("", 63004)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 58788), new List<string>
			{
				ResourceStrings.LookupString("", 57475)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 58754), new List<string>
			{
				ResourceStrings.LookupString("", 57719),
				ResourceStrings.LookupString("", 63692)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 63041), new List<string>
			{
				ResourceStrings.LookupString("", 59454),
				ResourceStrings.LookupString("", 57835),
				ResourceStrings.LookupString("", 59780),
				ResourceStrings.LookupString("", 58151)
			});
			// A twenty-four-element list. Most of its IDs also appear in the lists for 61353 and
			// 59850, but in a different order, so those entries are not interchangeable for
			// index-based use.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 57716), new List<string>
			{
				ResourceStrings.LookupString("", 58960),
				ResourceStrings.LookupString("", 61354),
				ResourceStrings.LookupString("", 62463),
				ResourceStrings.LookupString("", 63453),
				ResourceStrings.LookupString("", 63647),
				ResourceStrings.LookupString("", 59729),
				ResourceStrings.LookupString("", 58719),
				ResourceStrings.LookupString("", 60581),
				ResourceStrings.LookupString("", 63102),
				ResourceStrings.LookupString("", 63515),
				ResourceStrings.LookupString("", 61959),
				ResourceStrings.LookupString("", 61827),
				ResourceStrings.LookupString("", 61104),
				ResourceStrings.LookupString("", 58699),
				ResourceStrings.LookupString("", 58055),
				ResourceStrings.LookupString("", 61122),
				ResourceStrings.LookupString("", 57639),
				ResourceStrings.LookupString("", 59793),
				ResourceStrings.LookupString("", 58151),
				ResourceStrings.LookupString("", 62275),
				ResourceStrings.LookupString("", 63004),
				ResourceStrings.LookupString("", 61348),
				ResourceStrings.LookupString("", 60217),
				ResourceStrings.LookupString("", 60882)
			});
			// A four-element list that ends with 63295, the same ID that ends the first entry, for
			// 57810.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62210), new List<string>
			{
				ResourceStrings.LookupString("", 58404),
				ResourceStrings.LookupString("", 57553),
				ResourceStrings.LookupString("", 58820),
				ResourceStrings.LookupString("", 63295)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62758), new List<string>
			{
				ResourceStrings.LookupString("", 63647),
				ResourceStrings.LookupString("", 59729),
				ResourceStrings.LookupString("", 63004),
				ResourceStrings.LookupString("", 61348),
				ResourceStrings.LookupString("", 58151),
				ResourceStrings.LookupString("", 62275),
				ResourceStrings.LookupString("", 60217),
				ResourceStrings.LookupString("", 60882)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 57652), new List<string>
			{
				ResourceStrings.LookupString("", 63369),
				ResourceStrings.LookupString("", 60816),
				ResourceStrings.LookupString("", 58844),
				ResourceStrings.LookupString("", 62400),
				ResourceStrings.LookupString("", 58699),
				ResourceStrings.LookupString("", 59945),
				ResourceStrings.LookupString("", 58821),
				ResourceStrings.LookupString("", 63161)
			});
			// A nineteen-element list, which starts with 58960 just as the lists for 63084, 57716,
			// 59374 and 59850 do.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 61353), new List<string>
			{
				ResourceStrings.LookupString("", 58960),
				ResourceStrings.LookupString("", 62463),
				ResourceStrings.LookupString("", 57835),
				ResourceStrings.LookupString("", 60581),
				ResourceStrings.LookupString("", 61644),
				ResourceStrings.LookupString("", 61959),
				ResourceStrings.LookupString("", 59729),
				ResourceStrings.LookupString("", 63515),
				ResourceStrings.LookupString("", 62275),
				ResourceStrings.LookupString("", 58151),
				ResourceStrings.LookupString("", 61104),
				ResourceStrings.LookupString("", 61348),
				ResourceStrings.LookupString("", 59793),
				ResourceStrings.LookupString("", 60882),
				ResourceStrings.LookupString("", 60544),
				ResourceStrings.LookupString("", 63004),
				ResourceStrings.LookupString("", 61122),
				ResourceStrings.LookupString("", 59847),
				ResourceStrings.LookupString("", 59396)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62447), new List<string>
			{
				ResourceStrings.LookupString("", 59887),
				ResourceStrings.LookupString("", 59830)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62698), new List<string>
			{
				ResourceStrings.LookupString("", 61959),
				ResourceStrings.LookupString("", 63004),
				ResourceStrings.LookupString("", 61122),
				ResourceStrings.LookupString("", 60217),
				ResourceStrings.LookupString("", 61104),
				ResourceStrings.LookupString("", 61348),
				ResourceStrings.LookupString("", 59793),
				ResourceStrings.LookupString("", 60882)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 58585), new List<string>
			{
				ResourceStrings.LookupString("", 59547),
				ResourceStrings.LookupString("", 61082)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 63366), new List<string>
			{
				ResourceStrings.LookupString("", 62338),
				ResourceStrings.LookupString("", 57366),
				ResourceStrings.LookupString("", 58945),
				ResourceStrings.LookupString("", 62589)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 59939), new List<string>
			{
				ResourceStrings.LookupString("", 63192)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 60124), new List<string>
			{
				ResourceStrings.LookupString("", 57491),
				ResourceStrings.LookupString("", 60649)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 60425), new List<string>
			{
				ResourceStrings.LookupString("", 58610)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 61619), new List<string>
			{
				ResourceStrings.LookupString("", 57495),
				ResourceStrings.LookupString("", 57719)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 59098), new List<string>
			{
				ResourceStrings.LookupString("", 63428),
				ResourceStrings.LookupString("", 61248),
				ResourceStrings.LookupString("", 59780),
				ResourceStrings.LookupString("", 61751)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 63000), new List<string>
			{
				ResourceStrings.LookupString("", 60289),
				ResourceStrings.LookupString("", 61751)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62176), new List<string>
			{
				ResourceStrings.LookupString("", 61248),
				ResourceStrings.LookupString("", 59933),
				ResourceStrings.LookupString("", 61896),
				ResourceStrings.LookupString("", 63004),
				ResourceStrings.LookupString("", 58055),
				ResourceStrings.LookupString("", 60006),
				ResourceStrings.LookupString("", 60167),
				ResourceStrings.LookupString("", 61186)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 59631), new List<string>
			{
				ResourceStrings.LookupString("", 60970)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 60078), new List<string>
			{
				ResourceStrings.LookupString("", 59902),
				ResourceStrings.LookupString("", 63483)
			});
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 59374), new List<string>
			{
				ResourceStrings.LookupString("", 58960),
				ResourceStrings.LookupString("", 63647),
				ResourceStrings.LookupString("", 60581),
				ResourceStrings.LookupString("", 58151),
				ResourceStrings.LookupString("", 61104),
				ResourceStrings.LookupString("", 61348),
				ResourceStrings.LookupString("", 59793),
				ResourceStrings.LookupString("", 60882),
				ResourceStrings.LookupString("", 58814),
				ResourceStrings.LookupString("", 63515),
				ResourceStrings.LookupString("", 63683),
				ResourceStrings.LookupString("", 59847),
				ResourceStrings.LookupString("", 61122),
				ResourceStrings.LookupString("", 59396)
			});
			// A thirty-element list, the second longest. Its first eight IDs, 58960 through 60882,
			// match the first eight of the list for 59374 in the same order.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 59850), new List<string>
			{
				ResourceStrings.LookupString("", 58960),
				ResourceStrings.LookupString("", 63647),
				ResourceStrings.LookupString("", 60581),
				ResourceStrings.LookupString("", 58151),
				ResourceStrings.LookupString("", 61104),
				ResourceStrings.LookupString("", 61348),
				ResourceStrings.LookupString("", 59793),
				ResourceStrings.LookupString("", 60882),
				ResourceStrings.LookupString("", 61354),
				ResourceStrings.LookupString("", 57835),
				ResourceStrings.LookupString("", 63102),
				ResourceStrings.LookupString("", 63683),
				ResourceStrings.LookupString("", 58699),
				ResourceStrings.LookupString("", 59945),
				ResourceStrings.LookupString("", 62463),
				ResourceStrings.LookupString("", 59729),
				ResourceStrings.LookupString("", 63515),
				ResourceStrings.LookupString("", 62275),
				ResourceStrings.LookupString("", 63453),
				ResourceStrings.LookupString("", 58719),
				ResourceStrings.LookupString("", 61644),
				ResourceStrings.LookupString("", 61827),
				ResourceStrings.LookupString("", 57639),
				ResourceStrings.LookupString("", 60544),
				ResourceStrings.LookupString("", 61959),
				ResourceStrings.LookupString("", 63004),
				ResourceStrings.LookupString("", 61122),
				ResourceStrings.LookupString("", 60217),
				ResourceStrings.LookupString("", 58055),
				ResourceStrings.LookupString("", 59396)
			});
			// The longest list, with thirty-two elements. One of its value IDs, 58754, is also the
			// key ID of the entry set earlier for 57719 and 63692. If the lookup returns the same
			// string for the same ID, a caller that feeds this value back in as a key would reach
			// that earlier entry.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62493), new List<string>
			{
				ResourceStrings.LookupString("", 59454),
				ResourceStrings.LookupString("", 63428),
				ResourceStrings.LookupString("", 61219),
				ResourceStrings.LookupString("", 63369),
				ResourceStrings.LookupString("", 59780),
				ResourceStrings.LookupString("", 59888),
				ResourceStrings.LookupString("", 60490),
				ResourceStrings.LookupString("", 63227),
				ResourceStrings.LookupString("", 62669),
				ResourceStrings.LookupString("", 58844),
				ResourceStrings.LookupString("", 62479),
				ResourceStrings.LookupString("", 60214),
				ResourceStrings.LookupString("", 57433),
				ResourceStrings.LookupString("", 58754),
				ResourceStrings.LookupString("", 61896),
				ResourceStrings.LookupString("", 61355),
				ResourceStrings.LookupString("", 62578),
				ResourceStrings.LookupString("", 61248),
				ResourceStrings.LookupString("", 57772),
				ResourceStrings.LookupString("", 60816),
				ResourceStrings.LookupString("", 61751),
				ResourceStrings.LookupString("", 63306),
				ResourceStrings.LookupString("", 62810),
				ResourceStrings.LookupString("", 58591),
				ResourceStrings.LookupString("", 59552),
				ResourceStrings.LookupString("", 62400),
				ResourceStrings.LookupString("", 59933),
				ResourceStrings.LookupString("", 58269),
				ResourceStrings.LookupString("", 60871),
				ResourceStrings.LookupString("", 59980),
				ResourceStrings.LookupString("", 63201),
				ResourceStrings.LookupString("", 61650)
			});
			// A six-element list whose IDs appear in no other entry in this method.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 62745), new List<string>
			{
				ResourceStrings.LookupString("", 61732),
				ResourceStrings.LookupString("", 59339),
				ResourceStrings.LookupString("", 58947),
				ResourceStrings.LookupString("", 59713),
				ResourceStrings.LookupString("", 61267),
				ResourceStrings.LookupString("", 63156)
			});
			// A twelve-element list. It shares 58055, 63004, 59933, 61896 and 60167 with the list
			// for 62176, but not in the same positions.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 63559), new List<string>
			{
				ResourceStrings.LookupString("", 58719),
				ResourceStrings.LookupString("", 63647),
				ResourceStrings.LookupString("", 57772),
				ResourceStrings.LookupString("", 60490),
				ResourceStrings.LookupString("", 59829),
				ResourceStrings.LookupString("", 60849),
				ResourceStrings.LookupString("", 58055),
				ResourceStrings.LookupString("", 63004),
				ResourceStrings.LookupString("", 59933),
				ResourceStrings.LookupString("", 61896),
				ResourceStrings.LookupString("", 62947),
				ResourceStrings.LookupString("", 60167)
			});
			// The last entry, a list of one element. After this call the constructor returns, and
			// the table is complete and visible through defaultExcelPattern.
			DictionaryExtensions.set(pattern, ResourceStrings.LookupString("", 61313), new List<string>
			{
				ResourceStrings.LookupString("", 62258)
			});
		}
	}
}
