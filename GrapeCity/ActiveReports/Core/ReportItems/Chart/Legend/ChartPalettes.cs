/*
 * Maps a key string to a fixed list of strings, with both the keys and the entries fetched from
 * ResourceStrings by numeric id on every call. The one static method tests the argument against
 * each key from the top down and returns a newly built list for the first key that equals it.
 * Sixteen keys yield nine entries each and the remaining twenty-three yield six. An argument that
 * matches no key gets an empty list. No state is kept in this class between calls, so each call
 * repeats every lookup it reaches.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    /// <summary>
    /// Holds no fields and no instance members; its only member is static, so callers use it
    /// through the class name and need no instance.
    /// </summary>
    class ChartPalettes
    {
        /// <summary>
        /// Compares val with the string == operator, which is an ordinal, case-sensitive content
        /// check. A value that differs from a key only in letter case or in surrounding spaces
        /// therefore falls through to the empty result. Each branch builds a new
        /// List&lt;string&gt;, so a caller may add to, remove from or reorder the result without
        /// changing what later calls return.
        /// </summary>
        public static List<string> getPaletteColors(string val)
        {
            // Keys are tested strictly in the order written, and the first equal one wins. If two
            // ids ever resolve to the same text, only the earlier branch can be reached, so moving
            // a branch up or down can change results. A match here costs one key lookup plus nine
            // entry lookups, ten LookupString calls in all.
            if (val == ResourceStrings.LookupString("", 61502))
            {
                // The order of ids in this initializer is the order of the returned list, starting
                // at index 0. Indexes 0 through 8 exist only for lists from the first sixteen
                // branches; every later list stops at index 5.
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 59915),
                    ResourceStrings.LookupString("", 58919),
                    ResourceStrings.LookupString("", 59398),
                    ResourceStrings.LookupString("", 58708),
                    ResourceStrings.LookupString("", 60674),
                    ResourceStrings.LookupString("", 61105),
                    ResourceStrings.LookupString("", 63565),
                    ResourceStrings.LookupString("", 62674),
                    ResourceStrings.LookupString("", 58213)
                    };
            }

            // Reached only after the first key comparison fails, so a match costs two key lookups
            // plus nine entry lookups. The third entry, id 58103, is also the second entry for key
            // 63058, so the two lists share that string.
            if (val == ResourceStrings.LookupString("", 58347))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 59816),
                    ResourceStrings.LookupString("", 59595),
                    ResourceStrings.LookupString("", 58103),
                    ResourceStrings.LookupString("", 60370),
                    ResourceStrings.LookupString("", 62672),
                    ResourceStrings.LookupString("", 57940),
                    ResourceStrings.LookupString("", 63520),
                    ResourceStrings.LookupString("", 63266),
                    ResourceStrings.LookupString("", 58618)
                    };
            }

            // The seventh entry, id 63363, is reused as the first entry of the six-entry list for
            // key 61144. Changing the resource behind that id changes both results.
            if (val == ResourceStrings.LookupString("", 63098))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 59265),
                    ResourceStrings.LookupString("", 62118),
                    ResourceStrings.LookupString("", 63578),
                    ResourceStrings.LookupString("", 63439),
                    ResourceStrings.LookupString("", 59038),
                    ResourceStrings.LookupString("", 57777),
                    ResourceStrings.LookupString("", 63363),
                    ResourceStrings.LookupString("", 59157),
                    ResourceStrings.LookupString("", 59362)
                    };
            }

            // This list and the next both end with id 59823, which also closes the lists for keys
            // 63490 and 57973. Those four nine-entry lists therefore share their last entry.
            if (val == ResourceStrings.LookupString("", 63143))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 61926),
                    ResourceStrings.LookupString("", 62758),
                    ResourceStrings.LookupString("", 61756),
                    ResourceStrings.LookupString("", 60800),
                    ResourceStrings.LookupString("", 62923),
                    ResourceStrings.LookupString("", 60615),
                    ResourceStrings.LookupString("", 59615),
                    ResourceStrings.LookupString("", 60975),
                    ResourceStrings.LookupString("", 59823)
                    };
            }

            // The fourth entry, id 59527, is also the third entry for key 63066. The seventh, id
            // 62457, is the fifth entry for key 63656, so this list overlaps two of the six-entry
            // lists.
            if (val == ResourceStrings.LookupString("", 62497))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62394),
                    ResourceStrings.LookupString("", 59572),
                    ResourceStrings.LookupString("", 63385),
                    ResourceStrings.LookupString("", 59527),
                    ResourceStrings.LookupString("", 59063),
                    ResourceStrings.LookupString("", 61799),
                    ResourceStrings.LookupString("", 62457),
                    ResourceStrings.LookupString("", 59043),
                    ResourceStrings.LookupString("", 59823)
                    };
            }

            // The second entry, id 59904, is the same id used as the key of a later branch.
            // Entries are never compared against val, so using an id in both roles does not make
            // this method chain from one list to another.
            if (val == ResourceStrings.LookupString("", 59708))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 63454),
                    ResourceStrings.LookupString("", 59904),
                    ResourceStrings.LookupString("", 61907),
                    ResourceStrings.LookupString("", 59031),
                    ResourceStrings.LookupString("", 62383),
                    ResourceStrings.LookupString("", 59445),
                    ResourceStrings.LookupString("", 59840),
                    ResourceStrings.LookupString("", 62393),
                    ResourceStrings.LookupString("", 58196)
                    };
            }

            // Seventh comparison in order. An argument matching this key passes through seven key
            // lookups (six failed, one matched) before the nine entry lookups, sixteen
            // LookupString calls in total.
            if (val == ResourceStrings.LookupString("", 58970))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 59813),
                    ResourceStrings.LookupString("", 59078),
                    ResourceStrings.LookupString("", 60385),
                    ResourceStrings.LookupString("", 61231),
                    ResourceStrings.LookupString("", 60126),
                    ResourceStrings.LookupString("", 57799),
                    ResourceStrings.LookupString("", 59537),
                    ResourceStrings.LookupString("", 60967),
                    ResourceStrings.LookupString("", 60100)
                    };
            }

            if (val == ResourceStrings.LookupString("", 61748))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 59554),
                    ResourceStrings.LookupString("", 59496),
                    ResourceStrings.LookupString("", 57934),
                    ResourceStrings.LookupString("", 58283),
                    ResourceStrings.LookupString("", 59763),
                    ResourceStrings.LookupString("", 60588),
                    ResourceStrings.LookupString("", 62403),
                    ResourceStrings.LookupString("", 59236),
                    ResourceStrings.LookupString("", 57942)
                    };
            }

            // The second entry, id 58103, is shared with the list for key 58347.
            if (val == ResourceStrings.LookupString("", 63058))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 61745),
                    ResourceStrings.LookupString("", 58103),
                    ResourceStrings.LookupString("", 58356),
                    ResourceStrings.LookupString("", 59197),
                    ResourceStrings.LookupString("", 62010),
                    ResourceStrings.LookupString("", 60487),
                    ResourceStrings.LookupString("", 60464),
                    ResourceStrings.LookupString("", 63187),
                    ResourceStrings.LookupString("", 62756)
                    };
            }

            // The sixth entry, id 60304, also appears as the third entry for key 61144.
            if (val == ResourceStrings.LookupString("", 61429))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 58434),
                    ResourceStrings.LookupString("", 60577),
                    ResourceStrings.LookupString("", 58097),
                    ResourceStrings.LookupString("", 57803),
                    ResourceStrings.LookupString("", 59599),
                    ResourceStrings.LookupString("", 60304),
                    ResourceStrings.LookupString("", 59785),
                    ResourceStrings.LookupString("", 59461),
                    ResourceStrings.LookupString("", 58870)
                    };
            }

            // The fourth entry, id 61061, recurs as the fifth entry for key 63066.
            if (val == ResourceStrings.LookupString("", 62822))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62771),
                    ResourceStrings.LookupString("", 61866),
                    ResourceStrings.LookupString("", 58257),
                    ResourceStrings.LookupString("", 61061),
                    ResourceStrings.LookupString("", 60388),
                    ResourceStrings.LookupString("", 60834),
                    ResourceStrings.LookupString("", 60082),
                    ResourceStrings.LookupString("", 58259),
                    ResourceStrings.LookupString("", 61692)
                    };
            }

            // The fifth entry, id 60297, is also the key of a later six-entry branch. As with
            // 59904 above, that reuse has no effect on matching.
            if (val == ResourceStrings.LookupString("", 63490))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 59960),
                    ResourceStrings.LookupString("", 60303),
                    ResourceStrings.LookupString("", 58425),
                    ResourceStrings.LookupString("", 58095),
                    ResourceStrings.LookupString("", 60297),
                    ResourceStrings.LookupString("", 57956),
                    ResourceStrings.LookupString("", 62471),
                    ResourceStrings.LookupString("", 58214),
                    ResourceStrings.LookupString("", 59823)
                    };
            }

            // The seventh entry, id 59609, is also the second entry for key 61601.
            if (val == ResourceStrings.LookupString("", 58107))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62982),
                    ResourceStrings.LookupString("", 58862),
                    ResourceStrings.LookupString("", 59998),
                    ResourceStrings.LookupString("", 59848),
                    ResourceStrings.LookupString("", 59868),
                    ResourceStrings.LookupString("", 62276),
                    ResourceStrings.LookupString("", 59609),
                    ResourceStrings.LookupString("", 61706),
                    ResourceStrings.LookupString("", 63169)
                    };
            }

            // This list and the next share three ids: 63456, 61167 and 58943. Here they sit at
            // indexes 1, 2 and 6, and in the next list at indexes 2, 3 and 4.
            if (val == ResourceStrings.LookupString("", 57779))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 57820),
                    ResourceStrings.LookupString("", 63456),
                    ResourceStrings.LookupString("", 61167),
                    ResourceStrings.LookupString("", 59020),
                    ResourceStrings.LookupString("", 62535),
                    ResourceStrings.LookupString("", 58961),
                    ResourceStrings.LookupString("", 58943),
                    ResourceStrings.LookupString("", 58831),
                    ResourceStrings.LookupString("", 63095)
                    };
            }

            if (val == ResourceStrings.LookupString("", 57973))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 60020),
                    ResourceStrings.LookupString("", 63261),
                    ResourceStrings.LookupString("", 63456),
                    ResourceStrings.LookupString("", 61167),
                    ResourceStrings.LookupString("", 58943),
                    ResourceStrings.LookupString("", 58421),
                    ResourceStrings.LookupString("", 60493),
                    ResourceStrings.LookupString("", 62542),
                    ResourceStrings.LookupString("", 59823)
                    };
            }

            // Last of the nine-entry branches. A match here follows fifteen failed key lookups and
            // one successful one, then nine entry lookups. That makes twenty-five LookupString
            // calls, the most for any nine-entry result.
            if (val == ResourceStrings.LookupString("", 63610))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 63629),
                    ResourceStrings.LookupString("", 60639),
                    ResourceStrings.LookupString("", 61825),
                    ResourceStrings.LookupString("", 58743),
                    ResourceStrings.LookupString("", 60758),
                    ResourceStrings.LookupString("", 58773),
                    ResourceStrings.LookupString("", 62479),
                    ResourceStrings.LookupString("", 63674),
                    ResourceStrings.LookupString("", 63466)
                    };
            }

            // From here on every list has six entries. Worked count: an argument equal to this key
            // fails the sixteen earlier comparisons, matches on the seventeenth and then triggers
            // six entry lookups, twenty-three calls in all.
            if (val == ResourceStrings.LookupString("", 63066))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 60406),
                    ResourceStrings.LookupString("", 57829),
                    ResourceStrings.LookupString("", 59527),
                    ResourceStrings.LookupString("", 59983),
                    ResourceStrings.LookupString("", 61061),
                    ResourceStrings.LookupString("", 60684)
                    };
            }

            if (val == ResourceStrings.LookupString("", 61198))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 60648),
                    ResourceStrings.LookupString("", 62778),
                    ResourceStrings.LookupString("", 58488),
                    ResourceStrings.LookupString("", 58921),
                    ResourceStrings.LookupString("", 62111),
                    ResourceStrings.LookupString("", 61507)
                    };
            }

            // Nineteenth comparison. A match costs nineteen key lookups plus six entry lookups,
            // twenty-five calls.
            if (val == ResourceStrings.LookupString("", 63667))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62883),
                    ResourceStrings.LookupString("", 57789),
                    ResourceStrings.LookupString("", 61065),
                    ResourceStrings.LookupString("", 58508),
                    ResourceStrings.LookupString("", 58161),
                    ResourceStrings.LookupString("", 63155)
                    };
            }

            if (val == ResourceStrings.LookupString("", 58474))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 57553),
                    ResourceStrings.LookupString("", 63514),
                    ResourceStrings.LookupString("", 61792),
                    ResourceStrings.LookupString("", 58170),
                    ResourceStrings.LookupString("", 57987),
                    ResourceStrings.LookupString("", 60099)
                    };
            }

            if (val == ResourceStrings.LookupString("", 57923))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 63151),
                    ResourceStrings.LookupString("", 63521),
                    ResourceStrings.LookupString("", 62670),
                    ResourceStrings.LookupString("", 59328),
                    ResourceStrings.LookupString("", 60964),
                    ResourceStrings.LookupString("", 61336)
                    };
            }

            // The second entry, id 58472, is also the last entry of the next list, which is keyed
            // by 59904.
            if (val == ResourceStrings.LookupString("", 63291))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62184),
                    ResourceStrings.LookupString("", 58472),
                    ResourceStrings.LookupString("", 62043),
                    ResourceStrings.LookupString("", 58553),
                    ResourceStrings.LookupString("", 58925),
                    ResourceStrings.LookupString("", 62122)
                    };
            }

            // The key id 59904 also appears as an entry near the top. Passing that entry's text
            // back in lands here unless an earlier key resolves to the same text. The fifth entry,
            // id 60467, is shared with the list for key 62384.
            if (val == ResourceStrings.LookupString("", 59904))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 63221),
                    ResourceStrings.LookupString("", 63440),
                    ResourceStrings.LookupString("", 63644),
                    ResourceStrings.LookupString("", 63735),
                    ResourceStrings.LookupString("", 60467),
                    ResourceStrings.LookupString("", 58472)
                    };
            }

            // The key id 60297 is likewise reused from a nine-entry list, the one keyed by 63490,
            // and only its role as a key matters for matching.
            if (val == ResourceStrings.LookupString("", 60297))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62040),
                    ResourceStrings.LookupString("", 59158),
                    ResourceStrings.LookupString("", 60163),
                    ResourceStrings.LookupString("", 59565),
                    ResourceStrings.LookupString("", 61903),
                    ResourceStrings.LookupString("", 59786)
                    };
            }

            // The first entry, id 58382, is also the fourth entry for key 61378.
            if (val == ResourceStrings.LookupString("", 63294))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 58382),
                    ResourceStrings.LookupString("", 62884),
                    ResourceStrings.LookupString("", 61313),
                    ResourceStrings.LookupString("", 62559),
                    ResourceStrings.LookupString("", 61670),
                    ResourceStrings.LookupString("", 62309)
                    };
            }

            // Twenty-sixth comparison. A match costs twenty-six key lookups plus six entry
            // lookups, thirty-two calls.
            if (val == ResourceStrings.LookupString("", 60109))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 59102),
                    ResourceStrings.LookupString("", 63299),
                    ResourceStrings.LookupString("", 60993),
                    ResourceStrings.LookupString("", 59725),
                    ResourceStrings.LookupString("", 63147),
                    ResourceStrings.LookupString("", 61276)
                    };
            }

            if (val == ResourceStrings.LookupString("", 60300))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62007),
                    ResourceStrings.LookupString("", 62080),
                    ResourceStrings.LookupString("", 59633),
                    ResourceStrings.LookupString("", 63536),
                    ResourceStrings.LookupString("", 57998),
                    ResourceStrings.LookupString("", 63288)
                    };
            }

            // The key id 63656 is reused as the first entry of the list for key 57702. The fifth
            // entry, id 62457, also appears in the nine-entry list for key 62497.
            if (val == ResourceStrings.LookupString("", 63656))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 61195),
                    ResourceStrings.LookupString("", 63522),
                    ResourceStrings.LookupString("", 57423),
                    ResourceStrings.LookupString("", 62568),
                    ResourceStrings.LookupString("", 62457),
                    ResourceStrings.LookupString("", 60835)
                    };
            }

            if (val == ResourceStrings.LookupString("", 57542))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 61726),
                    ResourceStrings.LookupString("", 61880),
                    ResourceStrings.LookupString("", 60781),
                    ResourceStrings.LookupString("", 58242),
                    ResourceStrings.LookupString("", 57675),
                    ResourceStrings.LookupString("", 61657)
                    };
            }

            // The first entry, id 63656, is the key of the branch just above. As elsewhere, an
            // entry never feeds back into matching, so this list is returned as written.
            if (val == ResourceStrings.LookupString("", 57702))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 63656),
                    ResourceStrings.LookupString("", 63022),
                    ResourceStrings.LookupString("", 61956),
                    ResourceStrings.LookupString("", 58655),
                    ResourceStrings.LookupString("", 59707),
                    ResourceStrings.LookupString("", 60687)
                    };
            }

            // The second entry, id 59609, is shared with the nine-entry list for key 58107.
            if (val == ResourceStrings.LookupString("", 61601))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 60398),
                    ResourceStrings.LookupString("", 59609),
                    ResourceStrings.LookupString("", 58168),
                    ResourceStrings.LookupString("", 60064),
                    ResourceStrings.LookupString("", 62221),
                    ResourceStrings.LookupString("", 60107)
                    };
            }

            // The fourth entry, id 58382, is the same string that opens the list for key 63294.
            if (val == ResourceStrings.LookupString("", 61378))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 57732),
                    ResourceStrings.LookupString("", 61352),
                    ResourceStrings.LookupString("", 61801),
                    ResourceStrings.LookupString("", 58382),
                    ResourceStrings.LookupString("", 62698),
                    ResourceStrings.LookupString("", 59397)
                    };
            }

            // The fifth entry, id 60467, is shared with the list for key 59904.
            if (val == ResourceStrings.LookupString("", 62384))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 57988),
                    ResourceStrings.LookupString("", 61691),
                    ResourceStrings.LookupString("", 59899),
                    ResourceStrings.LookupString("", 58358),
                    ResourceStrings.LookupString("", 60467),
                    ResourceStrings.LookupString("", 61945)
                    };
            }

            if (val == ResourceStrings.LookupString("", 60824))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 63212),
                    ResourceStrings.LookupString("", 62462),
                    ResourceStrings.LookupString("", 60787),
                    ResourceStrings.LookupString("", 60571),
                    ResourceStrings.LookupString("", 59924),
                    ResourceStrings.LookupString("", 58722)
                    };
            }

            // The first entry, id 63363, and the third entry, id 60304, also appear in the
            // nine-entry lists for keys 63098 and 61429. This shorter list reuses strings from the
            // first group.
            if (val == ResourceStrings.LookupString("", 61144))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 63363),
                    ResourceStrings.LookupString("", 61536),
                    ResourceStrings.LookupString("", 60304),
                    ResourceStrings.LookupString("", 63244),
                    ResourceStrings.LookupString("", 61615),
                    ResourceStrings.LookupString("", 57563)
                    };
            }

            if (val == ResourceStrings.LookupString("", 60458))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62173),
                    ResourceStrings.LookupString("", 62210),
                    ResourceStrings.LookupString("", 62502),
                    ResourceStrings.LookupString("", 62106),
                    ResourceStrings.LookupString("", 57913),
                    ResourceStrings.LookupString("", 60245)
                    };
            }

            if (val == ResourceStrings.LookupString("", 60630))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 60299),
                    ResourceStrings.LookupString("", 63497),
                    ResourceStrings.LookupString("", 60080),
                    ResourceStrings.LookupString("", 60012),
                    ResourceStrings.LookupString("", 60040),
                    ResourceStrings.LookupString("", 63180)
                    };
            }

            if (val == ResourceStrings.LookupString("", 58840))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 61475),
                    ResourceStrings.LookupString("", 58850),
                    ResourceStrings.LookupString("", 63625),
                    ResourceStrings.LookupString("", 57454),
                    ResourceStrings.LookupString("", 63650),
                    ResourceStrings.LookupString("", 57965)
                    };
            }

            // Last key tested. A match here comes after thirty-nine key lookups, the thirty-eight
            // failures plus this one. Then come six entry lookups, forty-five calls in all.
            if (val == ResourceStrings.LookupString("", 60570))
            {
                return new List<string>()
                    {
                    ResourceStrings.LookupString("", 62885),
                    ResourceStrings.LookupString("", 59694),
                    ResourceStrings.LookupString("", 57781),
                    ResourceStrings.LookupString("", 58763),
                    ResourceStrings.LookupString("", 58763),
                    ResourceStrings.LookupString("", 57387)
                    };
            }

            // Reached when no key matched, after all thirty-nine key lookups. Returning an empty
            // list rather than null lets callers loop or read Count without a null test. A fresh
            // instance is returned each time, so adding to it does not alter later results.
            return new List<string>();
        }
    }
}
