/*
 * Breaks text into lines that fit a width, or a height in vertical writing mode, using
 * measurements from the render context. buildWrappedStrings splits the text at delimiter
 * characters, estimates how many characters fit from the average character extent, then grows or
 * backs off groups of pieces while measuring them. The returned flag turns false when a piece had
 * to be broken or was left too wide.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextWrapper : IWordWrapper
	{
		private ISize MeasureText(IRenderContext2 a, string b)
		{
			return a.measureString(b);
		}

		private static readonly List<string> DefaultDelimiters = new List<string>() { "\n", "\r" };

		/// <summary>
		/// Each piece keeps its closing delimiter, and a delimiter followed by the same character
		/// does not end a piece, so "a\n\nb" gives ["a\n\n", "b"] and "ab\ncd" gives ["ab\n",
		/// "cd"].
		/// </summary>
		private List<string> SplitByDelimiters(string a, List<string> b)
		{
			var c = new List<string>();
			var d = 0;
			var e = 0;
			while (e < a.Length)
			{
				if (c.Count == d)
					c.Append("");
				var f = a.charAt(e);
				string g;
				if (e + 1 >= a.Length)
					g = "";
				else
					g = a.charAt(e + 1);
				var h = false;
				for (var i = 0; i < b.Count; i++)
				{
					var j = b.Get(i);
					if (f == j && g != j)
					{
						h = true;
						break;
					}
				}

				if (h)
				{
					c.Set(d, c.Get(d) + f);
					d += 1;
				}
				else
                {
					c.Set(d, c.Get(d) + f);
				}

				e += 1;
			}

			return c;
		}

		/// <summary>
		/// Removes only trailing "\n" characters; a trailing "\r" stays.
		/// </summary>
		private string TrimTrailingNewLines(string a)
		{
			var b = a.Length - 1.0;
			while (a.charAt(b) == "\n")
				b -= 1;
			if (b != a.Length - 1)
				a = a.substring(0, b + 1);
			return a;
		}

		/// <summary>
		/// Guesses ceil(limit / average char extent) characters, then shrinks by one while the
		/// piece is too big and grows by the estimated shortfall while it is too small. E.g. width
		/// 100 over 10 chars with limit 35 guesses 4; 40 exceeds 35, so 3 are taken, repeating
		/// until 10 remains, giving three 3-character pieces plus 1.
		/// </summary>
		private List<string> WrapLongWord(string a, double b, IRenderContext2 c, bool d)
		{
			var e = new List<string>();

			var f = MeasureText(c, a);

			var g = d;
			var h = g ? f.height : f.width;

			var i = h / a.Length;
			var j = MathHelper.ceil(b / i);

			while (h > b && a != null && a != "")
			{
				var k = false;
				var l = j;

				while (true)
				{
					if (a.Length < l)
					{
						e.Append(a);
						a = "";
						break;
					}

					var m = a.substring(0, l);
					var n = MeasureText(c, m);

					var o = g ? n.height : n.width;
					if (g == false)
					{
						if (m.charAt(m.Length - 1) == ".")
							o -= MeasureText(c, ".").width;
					}

					if (o == b || k && o < b)
					{
						e.Append(m);
						a = a.substring(l);
						h -= o;
						break;
					}

					if (o > b)
					{
						// A single character that still overflows is emitted alone unless only
						// whitespace follows it, in which case the whole remainder is emitted.
						if (m.Length == 1)
						{
							var p = StringUtil.Trim(a.substring(m.Length));

							if (p != null && p != "")
							{
								e.Append(m);
								a = a.substring(l);
								h -= o;
								break;
							}

							e.Append(a);
							a = "";
							break;
						}

						l -= 1;
						k = true;
					}
					else
					{
						var q = (b - o) / i;
						q = q >= 1 ? q : 1;
						l += q;
					}
				}
			}

			if (a != null && a != "" && a.search(new JsRegExp("^\\s*$", "")) == -1)
				e.Append(a);

			return e;
		}

		public IWrappedText buildWrappedStrings(IRenderContext2 a, string b, double c, List<string> d)
		{
			if (a == null || c <= 0 || b.Length <= 0)
				return PluginFactory._buildStringWrapResult(new List<string>() { b }, true);

			var e = new List<string>();

			// Overwide pieces are broken by WrapLongWord only when the caller gave no delimiters;
			// otherwise they are emitted whole.
			var f = d == null;
			d = d != null ? d : DefaultDelimiters;

			var g = SplitByDelimiters(b, d);

			var h = a.textWritingMode == TextWritingMode.Vertical;
			var i = MeasureText(a, b);

			var j = ((h ? i.height : i.width) / b.Length);

			// k is the estimated number of characters per line; pieces accumulate until their
			// total length reaches it.
			var k = MathHelper.floor(c / j);

			var l = 0.0;
			var m = 0.0;
			var n = 0.0;
			var o = 0.0;

			var p = new List<string>();

			var q = false;
			var r = true;
			while (o < g.Count)
			{
				if (!q)
				{
					var w = g.Get(o);
					p.Append(w);
					m += w.Length;
					if (m < k && o < g.Count - 1)
					{
						o += 1;
						continue;
					}

					n = m;
					m = 0.0;
				}

				var s = p.Join("");

				var t = MeasureText(a, TrimTrailingNewLines(s));
				var u = h ? t.height : t.width;
				if (h == false)
				{
					if (s.charAt(s.Length - 1) == "\r")
					{
						var v = MeasureText(a, "\r").width;
						u -= v;
					}
				}

				if (u > c)
				{
					var x = p.RemoveLast();
					if (x == null)
						throw new ChartException2(ErrorCode.TEXT_MIN_LINE_SIZE_LIMIT, new object[] { o });

					// To backtrack, q skips adding a piece and o steps back, so the removed piece
					// is retried on the next line once the shorter group is emitted.
					if (p != null && p.Count != 0)
					{
						q = true;
						o -= 1;
					}
					else
					{
						if (f)
						{
							var z = WrapLongWord(x, c, a, h);
							var ab = z.Count == 1;
							if (!ab)
								r = ab;

							var ac = 0;
							while (ac < z.Count - 1)
							{
								e._assignValueToArray(l, z.Get(ac), "");
								l += 1;
								ac += 1;
							}

							if (z.Count == 1)
							{
								e._assignValueToArray(l, z.Get(0), "");
								l += 1;
							}

							// The last fragment replaces the current piece and is reprocessed
							// together with the following pieces.
							if (z.Count >= 2)
								g._assignValueToArray(o, z.Get(z.Count - 1), "");
							else
								o += 1;

							q = false;
						}
						else
						{
							e.Append(x);
							r = false;
							o += 1;
						}
					}
				}
				else if ((u < c && q) || u == c)
				{
					q = false;
					e._assignValueToArray(l, TrimTrailingNewLines(s), "");
					l += 1;
					p = new List<string>();
					o += 1;
				}
				else if (u < c)
				{
					o += 1;
					m = n;
				}
			}

			if (p.Count != 0)
				e._assignValueToArray(l, TrimTrailingNewLines(p.Join("")), "");

			return PluginFactory._buildStringWrapResult(e, r);
		}
	}
}
