' Fills a section report from the invoice grid on a parent report-list form, one grid row per
' record. The parent form must be passed to setme before the report runs, because both data events
' read its controls. DataInitialize runs first: it sets the headers from the form's filter
' controls and from settings, and registers the bound fields. FetchData then copies one grid row
' per call until it signals EOF. The univaigada value decides which grid column feeds field "1".
' ReportStart passes the report to arDruka.arSetAinava.
Imports GrapeCity.ActiveReports.SectionReportModel
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi.Tulkošana
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_DB.DatuKopijas
Imports Zalktis.Zalktis_DB


Public Class arreksarakstiarapmterminiem
    ''' <summary>
    ''' Read from a setting in DataInitialize and read again in FetchData, so the header label and
    ''' the first data column stay matched.
    ''' </summary>
    Private univaigada As Integer
    ''' <summary>
    ''' Stays Nothing until setme runs, and both data events dereference it.
    ''' </summary>
    Dim ParentForm As frmreksaraksti

    ''' <summary>
    ''' Takes a Form and stores it in a frmreksaraksti field, so callers must pass a frmreksaraksti.
    ''' </summary>
    Public Sub setme(ByVal f As Form)
        ParentForm = f
    End Sub

    ''' <summary>
    ''' Any failure is logged through Kluda with the Erl line number and then cleared, so a missing
    ''' setting or control leaves the headers partly set.
    ''' </summary>
    Private Sub arreksarakstiarapmterminiem_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

        'Setting Report and Page Headers
50:     Label20.Text = GetAtslega("Company")                 'Получение Имени компании из Настроек 
60:     Label21.Text = GetAtslega("NMR")                         'и VAT номер


70:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()                       'Printing application version

80:     Label29.Text = "Kopā," & Sistēmdati.BilancesValuta
90:     Label24.Text = "Atlase: Dokuemnti:" & ParentForm.cbx_InvoicesTypes.Text & "; Klients:" & ParentForm.igr_Klients.Cells(0, 0).Text & "; Laika periodā no " & ParentForm.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & ParentForm.DateTimePicker2.Value.ToString("dd.MM.yyyy.") & "; " & IIf(ParentForm.Check1.Checked, ", kontēti dokumenti;", "") & IIf(ParentForm.Check2.Checked, ", nekontēti dokumenti;", "") & " Projekts: " & ParentForm.cbx_Project.Text & "; Aģents: " & ParentForm.cbx_Agent.Text & "."

        'Setting fields for bind
100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("8")
180:    Fields.Add("9")
190:    Fields.Add("DatumsTermins")

210:    univaigada = Val(GetAtslega("frmgrama-karta-univaigada"))
220:    If univaigada <> 0 Then
            ' Val returns 0 for a missing or non-numeric setting, which keeps the default header;
            ' a nonzero value matches FetchData's switch to grid column "2".
            Label1.Text = "Gada k.nr."
        End If
9000:   Return
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Index of the next grid row to read. It starts at zero and is only ever increased, so an
    ''' instance walks the grid once.
    ''' </summary>
    Dim im As Integer

    ''' <summary>
    ''' With a 3-row grid, calls with im equal to 0, 1 and 2 fill records. On the fourth call,
    ''' Count-1 is 2, which is less than 3, so EOF ends the report.
    ''' </summary>
    Private Sub arreksarakstiarapmterminiem_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
        'Get records
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False
50:     If (ParentForm.igr_InvoiceTable.Rows.Count - 1) < im Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

99:     If univaigada = 0 Then
100:        Fields("1").Value = ParentForm.igr_InvoiceTable.Cells(im, "1").Value
101:
        Else
102:        Fields("1").Value = ParentForm.igr_InvoiceTable.Cells(im, "2").Value
        End If
110:    Fields("2").Value = CDate(ParentForm.igr_InvoiceTable.Cells(im, "3").Value)
120:    Fields("3").Value = CStr(ParentForm.igr_InvoiceTable.Cells(im, "4").Value)
130:    Fields("4").Value = CStr(ParentForm.igr_InvoiceTable.Cells(im, "5").Value)
140:    Fields("5").Value = CStr(ParentForm.igr_InvoiceTable.Cells(im, "6").Value)
150:    Fields("6").Value = CStr(ParentForm.igr_InvoiceTable.Cells(im, "7").Value)

160:    Fields("7").Value = CDec(ParentForm.igr_InvoiceTable.Cells(im, "8").Value)
170:    Fields("8").Value = CDec(ParentForm.igr_InvoiceTable.Cells(im, "9").Value)
180:    Fields("9").Value = CDec(ParentForm.igr_InvoiceTable.Cells(im, "10").Value)
181:    Fields("DatumsTermins").Value = ParentForm.igr_InvoiceTable.Cells(im, "DatumsTermins").Value

190:    im = im + 1
9000:   Exit Sub
' A failed conversion, such as CDate on an empty cell, is logged and then ends the report at that
' row by setting EOF.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

9060:   eArgs.EOF = True

    End Sub
  
    Private Sub arreksarakstiarapmterminiem_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub
' Errors are logged and cleared, so the report still runs.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
