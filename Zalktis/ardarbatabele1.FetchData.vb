Imports GrapeCity.ActiveReports

Partial Public Class ardarbatabele1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Each call fills one report record from five consecutive rows of frmalgastabelej1.IGrid1,
    ''' starting at row x. Row x supplies Darbinieks and the fields ending in 0, and rows x+1 to x+4
    ''' supply the fields ending in 1 to 4. Grid columns "1" to "31" feed D&lt;day&gt;&lt;row&gt;,
    ''' "Postenis" feeds P, "32" feeds ST and "33" feeds DI. A day cell whose text is exactly "0"
    ''' becomes a single space. Static x keeps its value between calls and moves on by 5 after each
    ''' record. With 10 rows, the calls read x = 0, then x = 5, and at x = 10 they report EOF,
    ''' giving two records.
    ''' </summary>
    Private Sub ardarbatabele1_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kluda

21:     Static x As Integer = 0

30:     eArgs.EOF = False

50:     If x >= frmalgastabelej1.IGrid1.Rows.Count Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

110:    Fields("Darbinieks").Value = frmalgastabelej1.IGrid1.Cells(x, "Darbinieks").Text
120:    Fields("P0").Value = frmalgastabelej1.IGrid1.Cells(x, "Postenis").Text
121:    Fields("P1").Value = frmalgastabelej1.IGrid1.Cells(x + 1, "Postenis").Text
122:    Fields("P2").Value = frmalgastabelej1.IGrid1.Cells(x + 2, "Postenis").Text
123:    Fields("P3").Value = frmalgastabelej1.IGrid1.Cells(x + 3, "Postenis").Text
124:    Fields("P4").Value = frmalgastabelej1.IGrid1.Cells(x + 4, "Postenis").Text

125:    Fields("D10").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "1").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "1").Text)
126:    Fields("D11").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "1").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "1").Text)
127:    Fields("D12").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "1").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "1").Text)
128:    Fields("D13").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "1").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "1").Text)
129:    Fields("D14").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "1").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "1").Text)

130:    Fields("D20").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "2").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "2").Text)
131:    Fields("D21").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "2").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "2").Text)
132:    Fields("D22").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "2").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "2").Text)
133:    Fields("D23").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "2").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "2").Text)
134:    Fields("D24").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "2").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "2").Text)

140:    Fields("D30").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "3").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "3").Text)
141:    Fields("D31").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "3").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "3").Text)
142:    Fields("D32").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "3").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "3").Text)
143:    Fields("D33").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "3").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "3").Text)
144:    Fields("D34").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "3").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "3").Text)

150:    Fields("D40").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "4").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "4").Text)
151:    Fields("D41").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "4").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "4").Text)
152:    Fields("D42").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "4").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "4").Text)
153:    Fields("D43").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "4").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "4").Text)
154:    Fields("D44").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "4").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "4").Text)

160:    Fields("D50").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "5").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "5").Text)
161:    Fields("D51").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "5").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "5").Text)
162:    Fields("D52").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "5").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "5").Text)
163:    Fields("D53").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "5").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "5").Text)
164:    Fields("D54").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "5").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "5").Text)

170:    Fields("D60").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "6").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "6").Text)
171:    Fields("D61").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "6").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "6").Text)
172:    Fields("D62").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "6").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "6").Text)
173:    Fields("D63").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "6").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "6").Text)
174:    Fields("D64").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "6").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "6").Text)

180:    Fields("D70").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "7").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "7").Text)
181:    Fields("D71").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "7").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "7").Text)
182:    Fields("D72").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "7").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "7").Text)
183:    Fields("D73").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "7").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "7").Text)
184:    Fields("D74").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "7").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "7").Text)

190:    Fields("D80").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "8").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "8").Text)
191:    Fields("D81").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "8").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "8").Text)
192:    Fields("D82").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "8").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "8").Text)
193:    Fields("D83").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "8").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "8").Text)
194:    Fields("D84").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "8").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "8").Text)

200:    Fields("D90").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "9").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "9").Text)
201:    Fields("D91").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "9").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "9").Text)
202:    Fields("D92").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "9").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "9").Text)
203:    Fields("D93").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "9").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "9").Text)
204:    Fields("D94").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "9").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "9").Text)

210:    Fields("D100").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "10").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "10").Text)
211:    Fields("D101").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "10").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "10").Text)
212:    Fields("D102").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "10").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "10").Text)
213:    Fields("D103").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "10").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "10").Text)
214:    Fields("D104").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "10").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "10").Text)

220:    Fields("D110").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "11").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "11").Text)
221:    Fields("D111").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "11").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "11").Text)
222:    Fields("D112").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "11").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "11").Text)
223:    Fields("D113").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "11").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "11").Text)
224:    Fields("D114").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "11").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "11").Text)

230:    Fields("D120").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "12").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "12").Text)
231:    Fields("D121").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "12").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "12").Text)
232:    Fields("D122").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "12").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "12").Text)
233:    Fields("D123").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "12").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "12").Text)
234:    Fields("D124").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "12").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "12").Text)

235:    Fields("D130").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "13").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "13").Text)
236:    Fields("D131").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "13").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "13").Text)
237:    Fields("D132").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "13").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "13").Text)
238:    Fields("D133").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "13").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "13").Text)
239:    Fields("D134").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "13").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "13").Text)

240:    Fields("D140").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "14").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "14").Text)
241:    Fields("D141").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "14").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "14").Text)
242:    Fields("D142").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "14").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "14").Text)
243:    Fields("D143").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "14").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "14").Text)
244:    Fields("D144").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "14").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "14").Text)

245:    Fields("D150").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "15").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "15").Text)
246:    Fields("D151").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "15").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "15").Text)
247:    Fields("D152").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "15").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "15").Text)
248:    Fields("D153").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "15").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "15").Text)
249:    Fields("D154").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "15").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "15").Text)

250:    Fields("D160").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "16").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "16").Text)
251:    Fields("D161").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "16").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "16").Text)
252:    Fields("D162").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "16").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "16").Text)
253:    Fields("D163").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "16").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "16").Text)
254:    Fields("D164").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "16").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "16").Text)

260:    Fields("D170").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "17").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "17").Text)
261:    Fields("D171").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "17").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "17").Text)
262:    Fields("D172").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "17").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "17").Text)
263:    Fields("D173").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "17").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "17").Text)
264:    Fields("D174").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "17").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "17").Text)

270:    Fields("D180").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "18").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "18").Text)
271:    Fields("D181").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "18").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "18").Text)
272:    Fields("D182").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "18").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "18").Text)
273:    Fields("D183").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "18").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "18").Text)
274:    Fields("D184").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "18").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "18").Text)

280:    Fields("D190").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "19").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "19").Text)
281:    Fields("D191").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "19").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "19").Text)
282:    Fields("D192").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "19").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "19").Text)
283:    Fields("D193").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "19").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "19").Text)
284:    Fields("D194").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "19").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "19").Text)

290:    Fields("D200").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "20").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "20").Text)
291:    Fields("D201").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "20").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "20").Text)
292:    Fields("D202").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "20").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "20").Text)
293:    Fields("D203").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "20").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "20").Text)
294:    Fields("D204").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "20").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "20").Text)

300:    Fields("D210").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "21").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "21").Text)
301:    Fields("D211").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "21").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "21").Text)
302:    Fields("D212").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "21").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "21").Text)
303:    Fields("D213").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "21").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "21").Text)
304:    Fields("D214").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "21").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "21").Text)

310:    Fields("D220").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "22").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "22").Text)
311:    Fields("D221").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "22").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "22").Text)
312:    Fields("D222").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "22").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "22").Text)
313:    Fields("D223").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "22").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "22").Text)
314:    Fields("D224").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "22").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "22").Text)

320:    Fields("D230").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "23").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "23").Text)
321:    Fields("D231").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "23").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "23").Text)
322:    Fields("D232").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "23").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "23").Text)
323:    Fields("D233").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "23").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "23").Text)
324:    Fields("D234").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "23").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "23").Text)

330:    Fields("D240").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "24").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "24").Text)
331:    Fields("D241").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "24").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "24").Text)
332:    Fields("D242").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "24").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "24").Text)
333:    Fields("D243").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "24").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "24").Text)
334:    Fields("D244").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "24").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "24").Text)

340:    Fields("D250").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "25").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "25").Text)
341:    Fields("D251").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "25").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "25").Text)
342:    Fields("D252").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "25").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "25").Text)
343:    Fields("D253").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "25").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "25").Text)
344:    Fields("D254").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "25").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "25").Text)

350:    Fields("D260").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "26").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "26").Text)
351:    Fields("D261").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "26").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "26").Text)
352:    Fields("D262").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "26").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "26").Text)
353:    Fields("D263").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "26").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "26").Text)
354:    Fields("D264").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "26").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "26").Text)

360:    Fields("D270").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "27").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "27").Text)
361:    Fields("D271").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "27").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "27").Text)
362:    Fields("D272").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "27").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "27").Text)
363:    Fields("D273").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "27").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "27").Text)
364:    Fields("D274").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "27").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "27").Text)

370:    Fields("D280").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "28").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "28").Text)
371:    Fields("D281").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "28").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "28").Text)
372:    Fields("D282").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "28").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "28").Text)
373:    Fields("D283").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "28").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "28").Text)
374:    Fields("D284").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "28").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "28").Text)

380:    Fields("D290").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "29").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "29").Text)
381:    Fields("D291").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "29").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "29").Text)
382:    Fields("D292").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "29").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "29").Text)
383:    Fields("D293").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "29").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "29").Text)
384:    Fields("D294").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "29").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "29").Text)

390:    Fields("D300").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "30").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "30").Text)
391:    Fields("D301").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "30").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "30").Text)
392:    Fields("D302").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "30").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "30").Text)
393:    Fields("D303").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "30").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "30").Text)
394:    Fields("D304").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "30").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "30").Text)

400:    Fields("D310").Value = IIf(frmalgastabelej1.IGrid1.Cells(x, "31").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x, "31").Text)
401:    Fields("D311").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 1, "31").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 1, "31").Text)
402:    Fields("D312").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 2, "31").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 2, "31").Text)
403:    Fields("D313").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 3, "31").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 3, "31").Text)
404:    Fields("D314").Value = IIf(frmalgastabelej1.IGrid1.Cells(x + 4, "31").Text = "0", " ", frmalgastabelej1.IGrid1.Cells(x + 4, "31").Text)

500:    Fields("ST0").Value = frmalgastabelej1.IGrid1.Cells(x, "32").Text
501:    Fields("ST1").Value = frmalgastabelej1.IGrid1.Cells(x + 1, "32").Text
502:    Fields("ST2").Value = frmalgastabelej1.IGrid1.Cells(x + 2, "32").Text
503:    Fields("ST3").Value = frmalgastabelej1.IGrid1.Cells(x + 3, "32").Text
504:    Fields("ST4").Value = frmalgastabelej1.IGrid1.Cells(x + 4, "32").Text

510:    Fields("DI0").Value = frmalgastabelej1.IGrid1.Cells(x, "33").Text
511:    Fields("DI1").Value = frmalgastabelej1.IGrid1.Cells(x + 1, "33").Text
512:    Fields("DI2").Value = frmalgastabelej1.IGrid1.Cells(x + 2, "33").Text
513:    Fields("DI3").Value = frmalgastabelej1.IGrid1.Cells(x + 3, "33").Text
514:    Fields("DI4").Value = frmalgastabelej1.IGrid1.Cells(x + 4, "33").Text

1000:   x = x + 5
9000:   Exit Sub

' Any failure in this method ends the data feed. Erl passes the number of the last labelled line
' that was reached, so a failure on day 13 of the third row shows as 237. The error goes to Kluda
' with the method's full and short names. Err.Clear then resets the error state. EOF = True tells
' the report there are no more records, so FetchData is not called again for this run.
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, Reflection.MethodBase.GetCurrentMethod().Name, CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

End Class
