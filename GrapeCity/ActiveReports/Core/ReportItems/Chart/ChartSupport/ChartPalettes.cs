/*
 * Maps a short palette key to a new list of hex colour strings. A single static method compares
 * the key against a fixed chain of string tests and returns the colours of the first match, or an
 * empty list when none matches. Nothing is stored between calls, so calls can happen in any order
 * and no setup is needed first.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    /// <summary>
    /// Has no fields and no instance members, so every use goes through the static method below and
    /// creating an instance gives nothing.
    /// </summary>
    internal class ChartPalettes
    {
        /// <summary>
        /// Builds and returns a new list on every call, so a caller can add, remove or reorder
        /// entries without changing what later calls return. A null key matches none of the tests
        /// and falls through to the empty list at the end.
        /// </summary>
        public static List<string> getPaletteColors(string key)
        {
            // String equality here is ordinal and case-sensitive, so "A" and "a" select different
            // palettes. Keys such as "A " or "AA" match nothing. Each key appears in only one
            // branch, so the order of the tests changes only how many comparisons run before a
            // match.
            if (key == "A")
            {
                // Each entry is a "#" followed by six hex digits, giving red, green and blue. The
                // list keeps the order written here, so index 0 is the first colour returned.
                // Every palette from here through "a" has nine entries.
                return new List<string>() { "#008DD1", "#FF9E01", "#D9001B", "#EF008C", "#009193", "#FF6D01", "#437600", "#6F0076", "#008DD1" };
            }
            else if (key == "B")
            {
                return new List<string>() { "#00517F", "#6C215F", "#B3440A", "#027775", "#F28A0D", "#a6bd30", "#a69f30", "#e28415", "#df8650" };
            }
            else if (key == "C")
            {
                return new List<string>() { "#9B2FBE ", "#00B6B4", "#A4D029", "#A93E00", "#FF8D00", "#197F93", "#7CA855", "#279BB3", "#d2691e" };
            }
            else if (key == "D")
            {
                return new List<string>() { "#E84A5F", "#729d6d", "#427291", "#c54e71", "#ffe1e7", "#4cb384", "#39a1c8", "#8bc6b0", "#94b9e1" };
            }
            else if (key == "E")
            {
                return new List<string>() { "#9A2930", "#EB4926", "#F9890E", "#E5B82A", "#B97A0F", "#4F9D73", "#598494", "#4698CB", "#1E5675" };
            }
            else if (key == "F")
            {
                return new List<string>() { "#E84A5F", "#FF227F", "#FF8C38", "#E7EF62", "#8BCB2B", "#00A971", "#05A39D", "#006f62", "#00476f" };
            }
            else if (key == "G")
            {
                return new List<string>() { "#006BA0", "#A50260", "#FFB844", "#F18105", "#d9304e", "#1E5188", "#95D350", "#523DB3", "#7B5C8B" };
            }
            else if (key == "H")
            {
                // Same nine-entry shape as the palettes above. Only the order written in the list
                // decides which colour comes at which index.
                return new List<string>() { "#542788", "#d8daeb", "#8073ac", "#fee0b6", "#e08214", "#b35806", "#7f3b08", "#7b3294", "#c2a5cf" };
            }
            else if (key == "I")
            {
                return new List<string>() { "#f7fcfd", "#a6bddb", "#e5f5f9", "#67a9cf", "#ece2f0", "#3690c0", "#bfd3e6", "#02818a", "#016c59" };
            }
            else if (key == "J")
            {
                return new List<string>() { "#00A7DF", "#FD0793", "#FFC31F", "#9B2FBE", "#E84A5F", "#039B99", "#A4D029", "#00A971", "#FF8D00" };
            }
            else if (key == "K")
            {
                return new List<string>() { "#00A7DF", "#F8538D", "#FFBD24", "#9B2FBE", "#E84A5F", "#039B99", "#A4D029", "#00A971", "#FF8D00" };
            }
            else if (key == "L")
            {
                return new List<string>() { "#D00240", "#70ae6e", "#5ec2aa", "#335b6e", "#d09ec6", "#678091", "#81c2ed", "#5e7da2", "#436d94" };
            }
            else if (key == "M")
            {
                return new List<string>() { "#d55226", "#d7b026", "#5895a5", "#2c6d79", "#336699", "#3a7fb0", "#989eb6", "#5c89b6", "#cf5747" };
            }
            else if (key == "N")
            {
                return new List<string>() { "#f2aa47", "#ef2f2d", "#1a8ecc", "#de9037", "#237f92", "#8e9480", "#b95333", "#2f4120", "#7e79c6" };
            }
            else if (key == "V")
            {
                return new List<string>() { "#894fa7", "#28a197", "#9b262c", "#679d93", "#a77c85", "#678091", "#81c2ed", "#195690", "#fe8c00" };
            }
            else if (key == "a")
            {
                return new List<string>() { "#46afc8", "#90ba23", "#b62f3c", "#479eb1", "#896c9a", "#eb724e", "#eaa33b", "#5e3b71", "#05525f" };
            }
            else if (key == "O")
            {
                return new List<string>() { "#c4183c", "#288b55", "#256fb1", "#2b9ea1", "#d39d3f", "#c9184a" };
            }
            else if (key == "P")
            {
                return new List<string>() { "#D94F70", "#F8C046", "#119353", "#BE5328", "#406677", "#81c2ed" };
            }
            else if (key == "Q")
            {
                return new List<string>() { "#00A9CB", "#7D5CB4", "#DB2A54", "#FFA21B", "#00D2A3", "#2E349E" };
            }
            else if (key == "R")
            {
                return new List<string>() { "#BE5328", "#D0302F", "#2c8e58", "#7255b1", "#2b8ea1", "#bf5009" };
            }
            else if (key == "S")
            {
                return new List<string>() { "#7db81c", "#c4183c", "#2b8ea1", "#6a4748", "#d9304e", "#1E5188" };
            }
            else if (key == "T")
            {
                return new List<string>() { "#329740", "#288b55", "#00815d", "#066d61", "#135c5d", "#124a4d" };
            }
            else if (key == "U")
            {
                return new List<string>() { "#98bc05", "#68af1a", "#339730", "#288b55", "#00815d", "#066d61" };
            }
            else if (key == "W")
            {
                // The uppercase six-colour keys continue with "W", "X", "Y" and "Z". Each one
                // returns its own six entries.
                return new List<string>() { "#006ba0", "#608ab5", "#b0c7e5", "#e5b150", "#ffcf7f", "#ffeac0" };
            }
            else if (key == "X")
            {
                return new List<string>() { "#d62829", "#ff7f0e", "#2ca01c", "#d45b94", "#9467bd", "#8c564a" };
            }
            else if (key == "Y")
            {
                return new List<string>() { "#3bb000", "#1a8ecc", "#decf0b", "#a4a4a4", "#b95333", "#cf5747" };
            }
            else if (key == "Z")
            {
                return new List<string>() { "#fe8c00", "#2c9c04", "#1f83b4", "#718eaa", "#ff9897", "#fecf7f" };
            }
            else if (key == "c")
            {
                return new List<string>() { "#539b43", "#408433", "#50764a", "#9BB989", "#b5c59f", "#dde2d2" };
            }
            else if (key == "d")
            {
                return new List<string>() { "#693f9c", "#85c4bf", "#a96666", "#619aaa", "#c0140c", "#b97e2e" };
            }
            else if (key == "e")
            {
                return new List<string>() { "#019af3", "#cb4a38", "#308532", "#936ed0", "#46afc8", "#eaa33b" };
            }
            else if (key == "f")
            {
                return new List<string>() { "#f45c5c", "#f07a40", "#eaab26", "#e9bee2", "#b0d8e3", "#017da5" };
            }
            else if (key == "g")
            {
                return new List<string>() { "#c00000", "#0191f2", "#ab2828", "#9fc55a", "#8e9bc6", "#8a9e9a" };
            }
            else if (key == "h")
            {
                return new List<string>() { "#017da5", "#90cae2", "#e9bee2", "#f07a40", "#eaab26", "#f45c5c" };
            }
            else if (key == "i")
            {
                return new List<string>() { "#019af3", "#a4a4a4", "#b5c59f", "#5e99c0", "#b19830", "#cb4a38" };
            }
            else if (key == "j")
            {
                return new List<string>() { "#f07a40", "#9cc95c", "#1890c4", "#90cae2", "#b19830", "#32643e" };
            }
            else if (key == "k")
            {
                return new List<string>() { "#90cae2", "#5d9ab9", "#accefd", "#ffffcd", "#a3a3ff", "#6971b2" };
            }
            else if (key == "l")
            {
                return new List<string>() { "#46afc8", "#e36e47", "#9cca68", "#7bb0c3", "#f0cb46", "#536734" };
            }
            else if (key == "m")
            {
                // Like the other lowercase sets, this returns exactly six strings in the order
                // written.
                return new List<string>() { "#8586d1", "#45affe", "#fda736", "#97cd58", "#7cb8ff", "#fda736" };
            }
            else if (key == "n")
            {
                return new List<string>() { "#46afc8", "#c0140c", "#f3b017", "#577b3e", "#b08c82", "#355076" };
            }
            // Reached by null, empty or any unlisted key, such as "q" or "Ab". It returns a new
            // list with Count 0 rather than null, so a caller can loop over the result or read
            // Count without checking for null first.
            return new List<string>();
        }
    }
}
