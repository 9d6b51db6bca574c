' Builds address labels, envelopes and EAN-13 barcode labels as ActiveReports section reports. The
' two address routines read one Personal row by PersonalID over the shared DBcnn connection. They
' wrap a long client name onto two lines and add street, city and postal index. The label is
' printed straight to a configured printer, while the envelope goes to a frmpirmsdruka viewer
' through ParaditF. The barcode routines check the code length, fill a report, then preview or
' print it depending on a stored setting. Errors are sent to Kluda by On Error handlers that jump
' to L0.
Imports Zalktis.Zalktis_DB

Namespace Zalktis_Citi
Class Drukas
    ' *** tmpAdresuuzlime
    Friend Shared Function tmpAdresuuzlime(ByVal PersonalID As Int32) As Boolean
        '5: 
        tmpAdresuuzlime = True
        '10: 
        On Error GoTo L0
        '30: 
        Dim Uzraksts1 As String = ""
        '40: 
        Dim I As Int16
        '50: 
        '100: 
        Dim komanda_Dat As New OleDb.OleDbCommand("", DBcnn)
101:
        '110: 
        komanda_Dat.CommandText = "Select *, Vards + ' ' + Name AS Klients FROM Personal WHERE PersonalID = ?"
        ' OleDb parameters are positional, so the single value fills the one ? placeholder and the
        ' parameter name is only a label.
        komanda_Dat.Parameters.AddWithValue("@PersonalID", PersonalID)
        '120: 
        Dim lasītājs_Dat As OleDb.OleDbDataReader = komanda_Dat.ExecuteReader
        '770: 
        If lasītājs_Dat.Read Then
            ' The name is rebuilt from the Vards and Name columns, and the computed Klients column
            ' of the query is not read. If no row matches, the label text stays empty and an empty
            ' label is still printed.
            Dim Klients As String = lasītājs_Dat.Item("Vards").ToString & " " & lasītājs_Dat.Item("Name").ToString
            '800: 
            If Len(Klients) > 35 Then
801:
                For I = 36 To 30 Step -1
802:
                    If Mid(Klients, I, 1) = " " Or Mid(Klients, I, 1) = "," Then Exit For
803:
                Next I
804:
                I = I - 1
                '810: 
                Uzraksts1 = Left(Klients, I) & vbNewLine
                '820: 
                Uzraksts1 = Uzraksts1 & Mid(Klients, I + 1) & vbNewLine
821:
            Else
822:
                ' Names of 35 characters or fewer fit one line and are only trimmed.
                Uzraksts1 = Trim(Klients) & vbNewLine
                '830: 
            End If
            '840: 
            Uzraksts1 = Uzraksts1 & lasītājs_Dat.Item("Adressstreet") & vbNewLine
            '850: 
            Uzraksts1 = Uzraksts1 & lasītājs_Dat.Item("Adresscity") & vbNewLine
            '860: 
            Uzraksts1 = Uzraksts1 & lasītājs_Dat.Item("Pastaindekss") & vbNewLine
            '870: 
        End If
        '880: 
        lasītājs_Dat.Close()
        '890: 
        komanda_Dat.Dispose()
        '900: 
        Dim araploksne As New aruzlime
        '910: 
        araploksne.Label1.Text = Uzraksts1
        '920: 
        araploksne.Document.Printer.PrinterName = DatuIegūšana.GetAtslega("Uzlimesprinteris")
        '921: 
        araploksne.Run()
        '930: 
        GrapeCity.ActiveReports.PrintExtension.Print(araploksne.Document, False, False, False)
        '950: 
        araploksne.Document.Dispose()
        '960: 
        araploksne.Dispose()
        '1400: 
Izbēgt:
        ' The result was set to True at the start and is not changed on either path, so failures
        ' show only through Kluda.
        Exit Function
' Erl gives the last numeric label passed, which tells roughly where the failure happened. The
' reader and command are released here because the normal path that closes them was skipped.
L0:
        '460: 
        Kluda("Zalktis_Citi", "tmpAdresuuzlime; ID = " & PersonalID, Erl, Err.Number, Err.Source, Err.Description)
        If lasītājs_Dat IsNot Nothing Then lasītājs_Dat.Close()
        If komanda_Dat IsNot Nothing Then komanda_Dat.Dispose()
    End Function

    ' *** Aploksnesizdruka
    Friend Shared Function Aploksnesizdruka(ByVal PersonalID As Int32) As Boolean
        '5: 
        Aploksnesizdruka = True
        '10: 
        On Error GoTo L0
        '30: 
        Dim Uzraksts1 As String = ""
        '40: 
        Dim I As Int16
        ' The sender block is four settings read through DatuIegūšana.GetAtslega, one per line,
        ' placed in one of five labels below.
        Dim Uzraksts2 As String
        '50: 
        '60: 
        Uzraksts2 = DatuIegūšana.GetAtslega("Company") & Environment.NewLine &
                    DatuIegūšana.GetAtslega("Adressstreet") & Environment.NewLine &
                    DatuIegūšana.GetAtslega("Adresscity") & Environment.NewLine & DatuIegūšana.GetAtslega("PostalID")
        '70: 
        Dim Rindas As Integer = CInt(Val(DatuIegūšana.GetAtslega("araploksnes-firmas-rekv-vieta")))
        '71: 
        If Rindas > 5 Or Rindas < 1 Then Rindas = 1
        '100: 
        Dim aploksnesizdrukas_forma As New frmpirmsdruka
        Dim komanda_Dat As New OleDb.OleDbCommand("", DBcnn)
        ' Unlike the label routine, no printer name is set here; the finished envelope is handed
        ' to a preview form instead of being printed.
        Dim araploksne As New araploksne
        '101: 
        '110: 
        komanda_Dat.CommandText = "SELECT *, Vards + ' ' + Name AS Klients FROM Personal WHERE PersonalID = ?"
        komanda_Dat.Parameters.AddWithValue("@PersonalID", PersonalID)
        '120: 
        Dim lasītājs_Dat As OleDb.OleDbDataReader = komanda_Dat.ExecuteReader
        '770: 
        If lasītājs_Dat.Read Then
            ' The recipient block uses the same wrapping as tmpAdresuuzlime. The break is searched
            ' from character 36 down to 30, and line one ends just before it.
            Dim Klients As String = lasītājs_Dat.Item("Vards").ToString & " " & lasītājs_Dat.Item("Name").ToString
            '800: 
            If Len(Klients) > 35 Then
801:
                For I = 36 To 30 Step -1
802:
                    If Mid(Klients, I, 1) = " " Or Mid(Klients, I, 1) = "," Then Exit For
803:
                Next I
804:
                I = I - 1
                '810: 
                Uzraksts1 = Left(Klients, I) & vbNewLine
                '820: 
                Uzraksts1 = Uzraksts1 & Mid(Klients, I + 1) & vbNewLine
                '821: 
            Else
                '822: 
                Uzraksts1 = Trim(Klients) & vbNewLine
                '830: 
            End If
            '840: 
            Uzraksts1 = Uzraksts1 & lasītājs_Dat.Item("Adressstreet") & vbNewLine
            '850: 
            Uzraksts1 = Uzraksts1 & lasītājs_Dat.Item("Adresscity") & vbNewLine
            '860: 
            Uzraksts1 = Uzraksts1 & lasītājs_Dat.Item("Pastaindekss") & vbNewLine
            '870: 
        End If
        '880: 
        lasītājs_Dat.Close()
        '890: 
        komanda_Dat.Dispose()
        '899: 
        '900: 
        '901: 
        If Rindas = 1 Then
            ' Rindas chooses which of Label11–Label15 carries the sender block and clears the
            ' other four. Val gives 0 for non-numeric text, and out-of-range values were forced to
            ' 1. So a setting of "3" fills Label13, while "7" or "abc" fills Label11.
            araploksne.Label11.Text = Uzraksts2
            araploksne.Label12.Text = ""
            araploksne.Label13.Text = ""
            araploksne.Label14.Text = ""
            araploksne.Label15.Text = ""
        ElseIf Rindas = 2 Then
            araploksne.Label11.Text = ""
            araploksne.Label12.Text = Uzraksts2
            araploksne.Label13.Text = ""
            araploksne.Label14.Text = ""
            araploksne.Label15.Text = ""
        ElseIf Rindas = 3 Then
            araploksne.Label11.Text = ""
            araploksne.Label12.Text = ""
            araploksne.Label13.Text = Uzraksts2
            araploksne.Label14.Text = ""
            araploksne.Label15.Text = ""
        ElseIf Rindas = 4 Then
            araploksne.Label11.Text = ""
            araploksne.Label12.Text = ""
            araploksne.Label13.Text = ""
            araploksne.Label14.Text = Uzraksts2
            araploksne.Label15.Text = ""
        ElseIf Rindas = 5 Then
            araploksne.Label11.Text = ""
            araploksne.Label12.Text = ""
            araploksne.Label13.Text = ""
            araploksne.Label14.Text = ""
            araploksne.Label15.Text = Uzraksts2
        End If
        '910: 
        araploksne.Label2.Text = Uzraksts1
        '920: 
        '921: 
        araploksne.Run()
        '930: 
        aploksnesizdrukas_forma.Viewer1.Document = araploksne.Document
        '940: 
        ParaditF(aploksnesizdrukas_forma)
        '1400: 
Izbēgt:
        Exit Function
' The result stays True here as well, and the error is only logged; the reader and command are
' released as in tmpAdresuuzlime.
L0:
        '460: 
        Kluda("Zalktis_Citi", "Aploksnesizdruka; ID = " & PersonalID, Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
        If lasītājs_Dat IsNot Nothing Then lasītājs_Dat.Close()
        If komanda_Dat IsNot Nothing Then komanda_Dat.Dispose()
    End Function

    ' svītrkoda iznesizdruka
    Friend Shared Function Svītrkodaizdruka(ByVal Svītrkods As String) As Boolean
        '10: 
        On Error GoTo L0
        '20: 
        Svītrkodaizdruka = False
        '60: 
        If Not Len(Svītrkods) = 13 Then
            '70: 
            MessageBox.Show("Svītrkodam jābūt 13 cipariem saskaņā ar EAN-13 standartu!" & vbCrLf & "Netiks drukāts nepareizs svītrkods!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '80: 
            Exit Function
        End If
        '91: 
        Dim Svītrkodadruka As New frmpirmsdruka

        '1000: 
        Dim Svītrkodaarskati As New arSvitrkods
        '1010: 
        Svītrkodaarskati.Document.Printer.PrinterName = DatuIegūšana.GetAtslega("Svitrkodaprinteris")
        '1020: 
        Svītrkodaarskati.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        '1030: 
        Svītrkodaarskati.Barcode1.Style = GrapeCity.ActiveReports.SectionReportModel.BarCodeStyle.EAN_13
        '1040: 
        Svītrkodaarskati.Barcode1.Text = Svītrkods
        '1050: 
        Svītrkodaarskati.Run()
        '1055: 
        If Val(DatuIegūšana.GetAtslega("Svitrkodaprinterisraditpirmsdruku")) = 1 Then
1056:
            ' A stored setting of 1 means preview first. Any other value, including text that Val
            ' turns into 0, prints directly.
            Svītrkodadruka.Viewer1.Document = Svītrkodaarskati.Document
1057:
            ParaditF(Svītrkodadruka)
1058:
        Else
1059:
            ' After a direct print, the document, the report and the never-shown preview form are
            ' disposed. In the preview branch they are not disposed here, because the form
            ' displays the document.
            GrapeCity.ActiveReports.PrintExtension.Print(Svītrkodaarskati.Document, False, False, False)
            Svītrkodaarskati.Document.Dispose()
            Svītrkodaarskati.Dispose()
            Svītrkodadruka.Dispose()
            '1100: 
        End If
        '1110: 
        '1120: 
        '1130: 
        '1140: 
        '1150: 
        '1160: 
        Svītrkodaizdruka = True
        '9000: 
        Exit Function
' The error is logged and cleared, and the result keeps the False set at the start. The same False
' is returned when the length check fails.
L0:
        '9030:
        Kluda("Zalktis_Citi", "Svītrkodaizdruka", Erl, Err.Number, Err.Source, Err.Description)
        '9040: 
        Err.Clear()
    End Function
    ''' <summary>
    ''' Like Svītrkodaizdruka, but it also fills product code, name and price, and it sets neither
    ''' orientation nor barcode style. The length test counts characters only, not whether they are
    ''' digits. Price uses ToString("0.00") with the current culture, so 3.5 with "EUR" gives "Cena
    ''' 3.50 EUR". Returns True once the code is printed or previewed.
    ''' </summary>
    Friend Shared Function Svītrkodaizdruka1(ByVal Svītrkods As String, ByVal prkods As String, ByVal prnosaukums As String, ByVal prpardcen As Decimal, ByVal prvalutaskods As String) As Boolean
        '10: 
        On Error GoTo L0
        '20: 
        Svītrkodaizdruka1 = False
        '60: 
        If Not Len(Svītrkods) = 13 Then
            '70: 
            MessageBox.Show("Svītrkodam jābūt 13 cipariem saskaņā ar EAN-13 standartu!" & vbCrLf & "Netiks drukāts nepareizs svītrkods!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '80: 
            Exit Function
        End If
        '990: 
        Dim Svītrkodadruka As New frmpirmsdruka
        '1000: 
        Dim Svītrkodaarskati As New arSvitrkods1
        '1010: 
        Svītrkodaarskati.Document.Printer.PrinterName = DatuIegūšana.GetAtslega("Svitrkodaprinteris")
        '1020: 
        '1030: 
        '1040: 
        Svītrkodaarskati.Barcode1.Text = Svītrkods
        '1041:
        Svītrkodaarskati.TextBox1.Text = "Kods: " & prkods
        '1042:
        Svītrkodaarskati.TextBox2.Text = prnosaukums
        '1043:
        Svītrkodaarskati.TextBox3.Text = "Cena " & prpardcen.ToString("0.00") & " " & prvalutaskods
        '1050: 
        Svītrkodaarskati.Run()
        '1055: 
        If Val(DatuIegūšana.GetAtslega("Svitrkodaprinterisraditpirmsdruku")) = 1 Then
1056:
            ' The preview-or-print choice reads the same setting as Svītrkodaizdruka, so both
            ' routines switch together.
            Svītrkodadruka.Viewer1.Document = Svītrkodaarskati.Document
1057:
            ParaditF(Svītrkodadruka)
1058:
        Else
1060:
            GrapeCity.ActiveReports.PrintExtension.Print(Svītrkodaarskati.Document, False, False, False)
            Svītrkodaarskati.Document.Dispose()
            Svītrkodaarskati.Dispose()
            Svītrkodadruka.Dispose()
1061:
        End If
1090:
        '1100: 
        '1110: 
        '1120: 
        Svītrkodaizdruka1 = True
        '9000: 
        Exit Function
' The result stays False, and the error is logged and cleared.
L0:
        '9030: 
        Kluda("Zalktis_Citi", "Svītrkodaizdruka1", Erl, Err.Number, Err.Source, Err.Description)
        '9040: 
        Err.Clear()
    End Function
End Class
End Namespace
