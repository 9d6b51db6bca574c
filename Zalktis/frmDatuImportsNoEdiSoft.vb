' Reads an EdiSoft ORDER XML file into an iGrid, one row per order line, and then posts the grid
' rows as accounting documents. Button1_Click walks the top-level elements with a single
' XmlTextReader and hands it to Nolasit_Order_Header, Nolasit_Order_Parties and
' Nolasit_Order_Lines, which calls Nolasit_Line for each line. Each reader stops on its own end
' tag, so the caller carries on right after it. All of them write into the grid's last row, so
' Order-Header must come before Order-Parties and Order-Lines in the file. ToolStripButton1_Click
' then validates the settings and rows and writes one document per order number.
Imports System.Xml
Imports TenTec.Windows.iGridLib

Public Class frmDatuImportsNoEdiSoft
    ''' <summary>
    ''' Holds the grid index of the row most recently added by Nolasit_Order_Header; the Load
    ''' handler sets it to 0.
    ''' </summary>
    Dim TekossrindasNumurs_uz_igrid1 As Integer

    ''' <summary>
    ''' Replaces the grid contents with the rows of one chosen file. A failure in any reader
    ''' function jumps to Kluda, so the rows read so far stay in the grid.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
10:     On Error GoTo Kluda
20:     IGrid1.Rows.Clear()
100:
        ' If the dialog is cancelled, FileName stays empty and File.Exists returns False, so that
        ' case ends at the error message. Button1.Tag carries the path out of the Using block,
        ' where the dialog is already disposed.
        Dim xreader As XmlTextReader
101:    Using ofdFailaAtvere As New OpenFileDialog
102:
103:        With ofdFailaAtvere
104:            .Title = "Datu imports no EdiSoft pasūtījumu faila"
110:            .CheckFileExists = True
120:            .DefaultExt = "xml"
121:            .Filter = "Datu fails (*.xml)|*.xml"
130:            .ShowDialog()
140:            If Not IO.File.Exists(.FileName) Then
150:                MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
160:                Exit Sub
170:            End If
180:            Button1.Tag = .FileName
190:        End With
        End Using
200:    xreader = New XmlTextReader(CStr(Button1.Tag))
        ' With no resolver, the reader does not fetch any external DTD or entity that the file
        ' refers to.
        xreader.XmlResolver = Nothing
210:    xreader.MoveToContent()
220:    If xreader.Name <> "Document-Order" Then
230:        MessageBox.Show("Šis nav 'ORDER' xml fails no EdiSoft sistēmas", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
240:        xreader.Close()
250:        Exit Sub
251:    End If
300:
310:    Do
320:        xreader.Read()
330:        If xreader.Name = "Document-Order" Then Exit Do
350:        If xreader.Name = "Order-Header" Then
360:
370:            If Not Nolasit_Order_Header(xreader) Then
371:                GoTo Kluda
372:            End If
380:
381:        ElseIf xreader.Name = "Order-Parties" Then
390:            If Not Nolasit_Order_Parties(xreader) Then GoTo Kluda
400:        ElseIf xreader.Name = "Order-Lines" Then
410:            If Not Nolasit_Order_Lines(xreader) Then GoTo Kluda
420:        End If
430:    Loop
440:
450:    xreader.Close()
460:    IGrid1.Rows.AutoHeight()
470:    IGrid1.Cols.AutoWidth()
471:
9200:
9210:   Exit Sub
9220:
' Shared by the whole handler, and also reached by GoTo when a reader function returns False.
' Erl() reports the numbered line that failed.
Kluda:
9230:   Cursor = Cursors.Default
9240:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Button1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9250:   Err.Clear()

    End Sub
    ''' <summary>
    ''' Expects the reader to be on the Order-Header start tag and returns with it on the matching
    ''' end tag. It first adds a row and seeds every column, so later code finds values:
    ''' Nolasit_Line tests PreceNr against "", and posting converts Daudzums and Cena with CDec.
    ''' PDatums keeps Now unless OrderDate holds a valid date. Whitespace nodes have an empty Name
    ''' and are skipped. Elements other than OrderNumber and OrderDate are ignored.
    ''' </summary>
    Private Function Nolasit_Order_Header(ByVal x As XmlTextReader) As Boolean
10:     On Error GoTo Kluda
20:     IGrid1.Rows.Add()
30:     IGrid1.Cells(IGrid1.Rows.Count - 1, "PNR").Value = ""

110:    IGrid1.Cells(IGrid1.Rows.Count - 1, "PDatums").Value = Now
120:    IGrid1.Cells(IGrid1.Rows.Count - 1, "Datums").Value = Now
130:    IGrid1.Cells(IGrid1.Rows.Count - 1, "Pieg").Value = ""
140:    IGrid1.Cells(IGrid1.Rows.Count - 1, "Sanem").Value = ""
150:    IGrid1.Cells(IGrid1.Rows.Count - 1, "PiegVieta").Value = ""
156:    IGrid1.Cells(IGrid1.Rows.Count - 1, "PiegVKods").Value = ""
160:    IGrid1.Cells(IGrid1.Rows.Count - 1, "PreceNr").Value = ""
170:    IGrid1.Cells(IGrid1.Rows.Count - 1, "EAN").Value = ""
180:    IGrid1.Cells(IGrid1.Rows.Count - 1, "PrNos").Value = ""
190:    IGrid1.Cells(IGrid1.Rows.Count - 1, "Daudzums").Value = 0
200:    IGrid1.Cells(IGrid1.Rows.Count - 1, "Cena").Value = 0

201:    TekossrindasNumurs_uz_igrid1 = IGrid1.Rows.Count - 1
202:    IGrid1.Rows(IGrid1.Rows.Count - 1).Sortable = False
210:    Do
211:        x.Read()
212:        If x.Name = "" Then
213:
220:        ElseIf x.Name = "OrderNumber" Then
230:            x.Read()
                ' After the start tag, the next node is the text. An element with no content lands
                ' straight on its end tag, so PNR keeps "". The second Read consumes the end tag,
                ' so the loop does not see it.
                If Not x.NodeType = XmlNodeType.EndElement Then
233:                IGrid1.Cells(IGrid1.Rows.Count - 1, "PNR").Value = x.Value
240:                x.Read()
                End If
241:        ElseIf x.Name = "OrderDate" Then
242:            x.Read()
243:            If Not x.NodeType = XmlNodeType.EndElement Then
244:                If IsDate(x.Value) Then
245:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "PDatums").Value = CDate(x.Value)
247:                End If
248:                x.Read()
250:            End If
580:        ElseIf x.Name = "Order-Header" Then
581:            Exit Do
600:        End If
620:    Loop
8990:   Nolasit_Order_Header = True
9000:   Exit Function
' Returns False so that Button1_Click stops. The current node name goes into the report to show
' where reading failed.
Kluda:
9020:   Nolasit_Order_Header = False
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function Nolasit_Order_Header " & x.Name, Erl(), Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Fills the party cells of the last grid row, which is the one Nolasit_Order_Header added.
    ''' Buyer ILN goes to Sanem, Seller ILN to Pieg, and DeliveryPoint ILN and Name to PiegVKods and
    ''' PiegVieta. After each party start tag, a single whitespace node is skipped. ILN is taken
    ''' only if it is the first child element, and Name only if it directly follows ILN.
    ''' </summary>
    Private Function Nolasit_Order_Parties(ByVal x As XmlTextReader) As Boolean
10:     On Error GoTo Kluda
100:    Do
110:        x.Read()
200:        If x.Name = "" Then
210:        ElseIf x.Name = "Buyer" And x.NodeType = XmlNodeType.Element Then
220:            x.Read()
221:            If x.Name = "" Then x.Read()
230:            If x.Name = "ILN" And x.NodeType = XmlNodeType.Element Then
231:                x.Read()
233:                IGrid1.Cells(IGrid1.Rows.Count - 1, "Sanem").Value = x.Value
240:                x.Read()
241:            End If
242:        ElseIf x.Name = "Seller" And x.NodeType = XmlNodeType.Element Then
243:            x.Read()
244:            If x.Name = "" Then x.Read()
245:            If x.Name = "ILN" And x.NodeType = XmlNodeType.Element Then
246:                x.Read()
248:                IGrid1.Cells(IGrid1.Rows.Count - 1, "Pieg").Value = x.Value
250:                x.Read()
251:            End If
252:
253:        ElseIf x.Name = "DeliveryPoint" And x.NodeType = XmlNodeType.Element Then
254:            x.Read()
255:            If x.Name = "" Then x.Read()
256:            If x.Name = "ILN" And x.NodeType = XmlNodeType.Element Then
257:                x.Read()
260:                IGrid1.Cells(IGrid1.Rows.Count - 1, "PiegVKods").Value = x.Value
261:                x.Read()
262:            End If
264:            x.Read()
265:            If x.Name = "" Then x.Read()
268:            If x.Name = "Name" And x.NodeType = XmlNodeType.Element Then
269:                x.Read()
270:                IGrid1.Cells(IGrid1.Rows.Count - 1, "PiegVieta").Value = x.Value
271:                x.Read()
272:            End If
580:        ElseIf x.Name = "Order-Parties" Then
581:            Exit Do
600:        End If
620:    Loop
8990:   Nolasit_Order_Parties = True
9000:   Exit Function
' Returns False and reports the node the reader stopped on.
Kluda:
9020:   Nolasit_Order_Parties = False
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function Nolasit_Order_Parties " & x.Name, Erl(), Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Hands each Line start tag to Nolasit_Line, which reads through that line's end tag. The Line
    ''' branch here therefore only ever meets start tags. The loop ends on the Order-Lines end tag.
    ''' </summary>
    Private Function Nolasit_Order_Lines(ByVal x As XmlTextReader) As Boolean
10:     On Error GoTo Kluda
100:    Do
110:        x.Read()
200:        If x.Name = "" Then
210:        ElseIf x.Name = "Line" Then
211:            If Not Nolasit_Line(x) Then
212:                GoTo Kluda
213:            End If
220:        ElseIf x.Name = "Order-Lines" Then
221:            Exit Do
222:
600:        End If
620:    Loop
8990:   Nolasit_Order_Lines = True
9000:   Exit Function
' Returns False so that Button1_Click also jumps to its handler.
Kluda:
9020:   Nolasit_Order_Lines = False
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function Nolasit_Order_Lines " & x.Name, Erl(), Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Writes one order line into the grid. Only LineNumber decides whether a new row is needed, so
    ''' EAN, ItemDescription and OrderedQuantity of a line land in the correct row only when
    ''' LineNumber comes before them. Daudzums is converted through CipTxtToDec. Cena is left as
    ''' seeded and is filled only at posting.
    ''' </summary>
    Private Function Nolasit_Line(ByVal x As XmlTextReader) As Boolean
10:     On Error GoTo Kluda
100:    Do
110:        x.Read()
200:        If x.Name = "" Then
210:        ElseIf x.Name = "LineNumber" Then
220:            x.Read()
230:            If Not x.NodeType = XmlNodeType.EndElement Then

                    ' The first line fills the header's own row, because its PreceNr is still "".
                    ' Each later line finds PreceNr filled and gets a new row. An order with three
                    ' lines therefore gives three rows.
                    If IGrid1.Cells(IGrid1.Rows.Count - 1, "PreceNr").Value <> "" Then
                        IGrid1.Rows.Add()
                        IGrid1.Rows(IGrid1.Rows.Count - 1).Sortable = False
                        ' Only PNR is copied from the row above. Posting groups rows by PNR, so
                        ' continuation rows need it. Their other header and party cells are not
                        ' filled here.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "PNR").Value = IGrid1.Cells(IGrid1.Rows.Count - 2, "PNR").Value
                    End If

233:                IGrid1.Cells(IGrid1.Rows.Count - 1, "PreceNr").Value = x.Value
240:                x.Read()
241:            End If
242:        ElseIf x.Name = "EAN" Then
243:            x.Read()
244:            If Not x.NodeType = XmlNodeType.EndElement Then
245:                IGrid1.Cells(IGrid1.Rows.Count - 1, "EAN").Value = x.Value
248:                x.Read()
249:            End If
250:        ElseIf x.Name = "ItemDescription" Then
251:            x.Read()
252:            If Not x.NodeType = XmlNodeType.EndElement Then
253:                IGrid1.Cells(IGrid1.Rows.Count - 1, "PrNos").Value = x.Value
254:                x.Read()
255:            End If


371:        ElseIf x.Name = "OrderedQuantity" Then
372:            x.Read()
373:            If Not x.NodeType = XmlNodeType.EndElement Then
380:                IGrid1.Cells(IGrid1.Rows.Count - 1, "Daudzums").Value = Zalktis_Citi.Dažādi.CipTxtToDec(x.Value)
390:                x.Read()
400:            End If
580:        ElseIf x.Name = "Line" Then
581:            Exit Do
600:        End If
620:    Loop
8990:   Nolasit_Line = True
9000:   Exit Function
Kluda:
9020:   Nolasit_Line = False
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function Nolasit_Line;" & x.Name, Erl(), Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Creates the twelve columns whose keys every reader and the posting code look up by name, so
    ''' a renamed key must change everywhere. Cena stays hidden because it is filled only at
    ''' posting. Both date columns are shown as day.month.year.
    ''' </summary>
    Private Sub frmDatuImportsNoEdiSoft_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo Kluda
100:    IGrid1.Cols.Add("PNR", "Pasūt.Nr.")
110:    IGrid1.Cols.Add("PDatums", "Pasūt.Datums")
120:    IGrid1.Cols.Add("Datums", "Datums")
130:    IGrid1.Cols.Add("Pieg", "Piegādātājs")
140:    IGrid1.Cols.Add("Sanem", "Saņēmējs")
150:    IGrid1.Cols.Add("PiegVieta", "PiegādesVieta")
156:    IGrid1.Cols.Add("PiegVKods", "PiegVKods")
160:    IGrid1.Cols.Add("PreceNr", "Preces Nr.")
170:    IGrid1.Cols.Add("EAN", "EAN")
180:    IGrid1.Cols.Add("PrNos", "PrecesNosaukums")
190:    IGrid1.Cols.Add("Daudzums", "Daudzums")
200:    IGrid1.Cols.Add("Cena", "Cena")
201:    IGrid1.Cols("Cena").Visible = False
300:    IGrid1.Cols("PDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"
310:    IGrid1.Cols("Datums").CellStyle.FormatString = "{0:dd.MM.yyyy}"
320:    TekossrindasNumurs_uz_igrid1 = 0
9200:   Exit Sub
9220:
Kluda:
9230:   Cursor = Cursors.Default
9240:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "frmDažāduDatuImportsEksports_Load", Erl(), Err.Number, Err.Source, Err.Description)
9250:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Resets a cell to white once the user commits an edit. This clears the red marking that the
    ''' validation in ToolStripButton1_Click puts on a bad EAN or partner cell.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        IGrid1.Cells(e.RowIndex, e.ColIndex).BackColor = Color.White
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoEdiSoft01)
    End Sub

    ''' <summary>
    ''' Checks everything before writing anything: the five accounts, then every EAN, then every
    ''' partner. Only after that does it set prices, post documents and lines, and finally add VAT
    ''' per document. Datums = 1 dates the document with the import date, any other value uses the
    ''' order date. Cena selects the price: 0 gives zero, 1 gives Cena_pard, 2 to 4 give Cena_1 to
    ''' Cena_3. The revenue amount is Apalot(Cena × Daudzums), for example 2.50 × 4 = 10.00.
    ''' Daudzums is read from the XML through CipTxtToDec, so "2.5" and "2,5" both give 2.5.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' Holds the ID that AddHrono returned for the current order number. Each following row
        ' with the same PNR reuses it, so consecutive rows sharing a PNR form one document. Each
        ' row adds two entries to it: revenue at Cena × Daudzums, and a stock entry at the balance
        ' price that Bilancescenasnoteiksanaprecei gives for that date, account and product.
        Dim karticasID As Integer
10:     On Error GoTo Kluda

110:    Dim Dkonts As String = Zalktis_DB.DatuIegūšana.GetAtslega("frmDatuImportsNoEdiSoft-dkonts")
120:    Dim KkontsPvn As String = Zalktis_DB.DatuIegūšana.GetAtslega("frmDatuImportsNoEdiSoft-kkontspvn")
130:    Dim KkontsIetņēmumi As String = Zalktis_DB.DatuIegūšana.GetAtslega("frmDatuImportsNoEdiSoft-kkontsienemumi")
140:    Dim KkontetnosPVN As Boolean = CBool(Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmDatuImportsNoEdiSoft-kontet")))
150:    Dim Datums As Integer = Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmDatuImportsNoEdiSoft-datums"))
160:    Dim Cena As Integer = Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmDatuImportsNoEdiSoft-cena"))
170:    Dim DkontNoliktavPrece As String = Zalktis_DB.DatuIegūšana.GetAtslega("frmDatuImportsNoEdiSoft-dkontsprecunor")
171:    Dim Kkontsnoliktava As String = Zalktis_DB.DatuIegūšana.GetAtslega("frmDatuImportsNoEdiSoft-kkontsnoliktaava")

180:    If Zalktis_DB.DatuPārbaude.KontsEksiste(Dkonts) = False Then
181:        MessageBox.Show("Debeta konts norēķiniem ar pasūtītājiem nav uzstādīts. Lūdzu šo kontu uzstādīt caur uzstādījumiem." & vbNewLine & "Darbība ir pārtraukta!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Each account check returns before any database write.
            Exit Sub
183:    End If

185:    If Zalktis_DB.DatuPārbaude.KontsEksiste(KkontsPvn) = False Then
186:        MessageBox.Show("Kredīta konts PVN nav uzstādīts. Lūdzu šo kontu uzstādīt caur uzstādījumiem." & vbNewLine & "Darbība ir pārtraukta!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
187:    End If

189:    If Zalktis_DB.DatuPārbaude.KontsEksiste(KkontsIetņēmumi) = False Then
190:        MessageBox.Show("Kredīta konts ieņēmumiem nav uzstādīts. Lūdzu šo kontu uzstādīt caur uzstādījumiem." & vbNewLine & "Darbība ir pārtraukta!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
191:    End If

193:    If Zalktis_DB.DatuPārbaude.KontsEksiste(DkontNoliktavPrece) = False Then
194:        MessageBox.Show("Kredīta konts preču norakstīšanai nav uzstādīts. Lūdzu šo kontu uzstādīt caur uzstādījumiem." & vbNewLine & "Darbība ir pārtraukta!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
195:    End If

197:    If Zalktis_DB.DatuPārbaude.KontsEksiste(Kkontsnoliktava) = False Then
198:        MessageBox.Show("Kredīta noliktavas konts nav uzstādīts. Lūdzu šo kontu uzstādīt caur uzstādījumiem." & vbNewLine & "Darbība ir pārtraukta!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
199:    End If

201:    Dim m As PrecesCenas

210:    For n As Integer = 0 To IGrid1.Rows.Count - 1
220:        If Zalktis_DB.DatuPārbaude.PreceEANEksiste(CStr(IGrid1.Cells(n, "EAN").Value)) = False Then
230:            IGrid1.Cells(n, "EAN").BackColor = Color.Red
240:            MessageBox.Show("Tabulā ar sarkanu norādītais EAN neeksistē Zalktis datubāzē" & vbNewLine & "Saglabāšana ir pārtraukta. varat izlabot sarkano kļūdu un vēlreiz saglabāt.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Validation stops at the first unknown EAN, so only that cell turns red. Further
                ' bad EANs appear on later attempts.
                Exit Sub
260:        End If
300:    Next


400:    For n As Integer = 0 To IGrid1.Rows.Count - 1
410:        If Zalktis_DB.DatuPārbaude.KlientsNMREksiste(CStr(IGrid1.Cells(n, "Sanem").Value)) = -1 Then
420:            IGrid1.Cells(n, "Sanem").BackColor = Color.Red
430:            MessageBox.Show("Tabulā ar sarkanu norādītais partneris neeksistē Zalktis datubāzē" & vbNewLine & "Saglabāšana ir pārtraukta. varat izlabot sarkano kļūdu un vēlreiz saglabāt.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' KlientsNMREksiste gives -1 for an unknown partner. Any other result is passed to
                ' AddHrono as the document's partner.
                Exit Sub
440:        End If
460:    Next


1000:   '--CENAS-------------------------
1010:   For n As Integer = 0 To IGrid1.Rows.Count - 1

1020:       m = Zalktis_DB.DatuIegūšana.DabutPrecesCenas(Zalktis_DB.DatuIegūšana.DabutPrecuSarakstsIDNoSvitrkods(CStr(IGrid1.Cells(n, "EAN").Value)), Globals.Sistēmdati.BilancesValutaKods)

1030:       If Cena = 0 Then IGrid1.Cells(n, "Cena").Value = 0
1040:       If Cena = 1 Then IGrid1.Cells(n, "Cena").Value = CStr(m.Cena_pard)
1050:       If Cena = 2 Then IGrid1.Cells(n, "Cena").Value = CStr(m.Cena_1)
1060:       If Cena = 3 Then IGrid1.Cells(n, "Cena").Value = CStr(m.Cena_2)
1070:       If Cena = 4 Then IGrid1.Cells(n, "Cena").Value = CStr(m.Cena_3)
1080:   Next
1100:   Dim PreviousKods As String = "--1"

1110:
1120:   For n As Integer = 0 To IGrid1.Rows.Count - 1
1130:       If PreviousKods <> IGrid1.Cells(n, "PNR").Value Then
1140:           karticasID = Zalktis_DB.DatuIevade.AddHrono(Me.Name, -1, If(KkontetnosPVN, 1, 0), CDate(IIf(Datums = 1, CDate(IGrid1.Cells(n, "Datums").Value), IGrid1.Cells(n, "PDatums").Value)), CDate(IGrid1.Cells(n, "PDatums").Value), CDate("1900.01.01"), 10, "Pavadzīme", CStr(IGrid1.Cells(n, "PNR").Value), Globals.Sistēmdati.BilancesValutaKods, Zalktis_DB.DatuPārbaude.KlientsNMREksiste(CStr(IGrid1.Cells(n, "Sanem").Value)), "Pasūtījums Nr." & CStr(IGrid1.Cells(n, "PNR").Value), "", "", "", "", CStr(IGrid1.Cells(n, "PiegVieta").Value), -1)
1150:           PreviousKods = CStr(IGrid1.Cells(n, "PNR").Value)
1151:           IGrid1.Rows(n).Tag = karticasID
1160:       End If

1200:       Zalktis_DB.DatuIevade.AddHronoKont(-1, karticasID, Dkonts, CDec(IGrid1.Cells(n, "Daudzums").Value), KkontsIetņēmumi, Zalktis_DB.DatuIegūšana.DabutPreceIDNoSvitrkods(CStr(IGrid1.Cells(n, "EAN").Value)), Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(n, "Cena").Value) * CDec(IGrid1.Cells(n, "Daudzums").Value)), Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(n, "Cena").Value) * CDec(IGrid1.Cells(n, "Daudzums").Value)), CStr(IGrid1.Cells(n, "PrNos").Value), 1, "", "", "", CDec(IGrid1.Cells(n, "Cena").Value), "", "", "")

1201:       Dim BilancesCena As Double = CDbl(Zalktis_DB.DatuIegūšana.Bilancescenasnoteiksanaprecei(If(Datums = 1, CDate(IGrid1.Cells(n, "Datums").Value), CDate(IGrid1.Cells(n, "PDatums").Value)), Kkontsnoliktava, Zalktis_DB.DatuIegūšana.DabutPreceIDNoSvitrkods(CStr(IGrid1.Cells(n, "EAN").Value))))
1202:       Zalktis_DB.DatuIevade.AddHronoKont(-1, karticasID, DkontNoliktavPrece, CDec(IGrid1.Cells(n, "Daudzums").Value), Kkontsnoliktava, Zalktis_DB.DatuIegūšana.DabutPreceIDNoSvitrkods(CStr(IGrid1.Cells(n, "EAN").Value)), Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(n, "Daudzums").Value) * CDec(BilancesCena)), Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(n, "Daudzums").Value) * CDec(BilancesCena)), "", 4, "", "", "", BilancesCena, "", "", "")
1210:   Next

        ' Runs only after all entries are written, so each document's sum is complete. It adds one
        ' more entry per document: the summed amount × 21 / 100, rounded with Apalot. For example,
        ' a sum of 10.00 gives 2.10.
        For rinda As Integer = 0 To IGrid1.Rows.Count - 1
            ' The posting loop sets Tag only on the first row of each PNR group, so this selects
            ' one row per created document.
            If IsNumeric(IGrid1.Rows(rinda).Tag) = True Then
                ' Sums SummaLVL over the Hronokont rows whose HronoID is that document ID. The ID
                ' is built into the SQL text as an integer.
                Dim pvnSumma As Decimal = CDec(Zalktis_DAL.DAL.SelectScalar(Me.Name, "Select SUM(SummaLVL) FROM Hronokont Where HronoID = " & CInt(IGrid1.Rows(rinda).Tag)))
1501:           pvnSumma = Zalktis_Citi.Dažādi.Apalot(pvnSumma * CDec(21 / 100))
1502:           Zalktis_DB.DatuIevade.AddHronoKont(-1, CInt(IGrid1.Rows(rinda).Tag), Dkonts, 0, KkontsPvn, "0", pvnSumma, pvnSumma, "21", 3, "", "", "", 0, "", "", "")
            End If
        Next

1500:   IGrid1.Rows.Clear()
1510:   MessageBox.Show("Iegrāmatošana ir pabeigta !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

9200:   Exit Sub
9220:
' Unlike the success path, this handler leaves the grid rows in place.
Kluda:
9230:   Cursor = Cursors.Default
9240:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Button2_Click", Erl(), Err.Number, Err.Source, Err.Description)
9250:   Err.Clear()
    End Sub


End Class
