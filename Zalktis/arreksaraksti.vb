' Prints an invoice list as an ActiveReports section report whose rows come from the parent form's
' grid, not from a bound data source. setme must be called before the report runs, because every
' event handler reads ParentForm. DataInitialize fills the header labels from settings and from
' the parent form's filter controls, then registers nine unbound fields. FetchData copies one grid
' row into those fields on each call. Errors in each handler go to Kluda and are then cleared.
Imports Zalktis.Globals
Imports System.ComponentModel.Design
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports Zalktis.Zalktis_Norek
Public Class arreksaraksti

    ''' <summary>
    ''' Holds Val of a stored setting, so a missing or non-numeric value gives 0. A nonzero value
    ''' switches the number column from grid column "1" to "2".
    ''' </summary>
    Dim univaigada As Int32
    ''' <summary>
    ''' Assigned from the Form argument of setme, so the argument must be an frmreksaraksti.
    ''' </summary>
    Dim ParentForm As frmreksaraksti

    Sub setme(ByVal f As Form)
        ParentForm = f   ' Save the disp and header form

    End Sub

    ''' <summary>
    ''' The filter summary in Label24 adds the posted and unposted markers only when their check
    ''' boxes are ticked.
    ''' </summary>
    Private Sub arreksaraksti_DataInitialize(sender As Object, e As EventArgs) Handles MyBase.DataInitialize
10:     On Error GoTo kluda
50:     Label20.Text = GetAtslega("Company")
60:     Label21.Text = GetAtslega("NMR")
70:     Label3.Text = ZalktisVersija()
80:     Label29.Text = "Kopā," & Sistēmdati.BilancesValuta
90:     Label24.Text = "Atlase: Dokuemnti:" & ParentForm.cbx_InvoicesTypes.Text & "; Klients:" & ParentForm.igr_Klients.Cells(0, 0).Text &
            "; Laika periodā no " & ParentForm.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & ParentForm.DateTimePicker2.Value.ToString("dd.MM.yyyy.") & "; " &
            IIf(ParentForm.Check1.Checked = True, ", kontēti dokumenti;", "") & IIf(ParentForm.Check2.Checked = True, ", nekontēti dokumenti;", "") & " Projekts: " & ParentForm.cbx_Project.Text &
            "; Aģents: " & ParentForm.cbx_Agent.Text & "."
100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
180:    Me.Fields.Add("9")


210:    univaigada = Val(GetAtslega("frmgrama-karta-univaigada"))
220:    If univaigada <> 0 Then
            ' Relabels the header so it matches the alternate grid column that FetchData reads.
            Label1.Text = "Gada k.nr."
        End If


9000:   Exit Sub


kluda:
9030:   Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' The engine keeps calling this handler while EOF is False. With three grid rows, Rows.Count -
    ''' 1 is 2, so indexes 0 to 2 are delivered and index 3 ends the data.
    ''' </summary>
    Private Sub arreksaraksti_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        ' Static keeps the row index between calls. It starts at 0.
        Static mx As Int32

10:     On Error GoTo kluda


20:

30:     eArgs.EOF = False

50:     If ParentForm.igr_InvoiceTable.Rows.Count - 1 < mx Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

99:     If univaigada = 0 Then
100:        Me.Fields.Item("1").Value = ParentForm.igr_InvoiceTable.Cells(mx, "1").Value
101:
        Else
102:        Me.Fields.Item("1").Value = ParentForm.igr_InvoiceTable.Cells(mx, "2").Value

        End If


110:    Me.Fields.Item("2").Value = CDate(ParentForm.igr_InvoiceTable.Cells(mx, "3").Value)
120:    Me.Fields.Item("3").Value = CStr(ParentForm.igr_InvoiceTable.Cells(mx, "4").Value)
130:    Me.Fields.Item("4").Value = CStr(ParentForm.igr_InvoiceTable.Cells(mx, "5").Value)
140:    Me.Fields.Item("5").Value = CStr(ParentForm.igr_InvoiceTable.Cells(mx, "6").Value)
150:    Me.Fields.Item("6").Value = CStr(ParentForm.igr_InvoiceTable.Cells(mx, "7").Value)
160:    Me.Fields.Item("7").Value = CDec(ParentForm.igr_InvoiceTable.Cells(mx, "8").Value)
170:    Me.Fields.Item("8").Value = CDec(ParentForm.igr_InvoiceTable.Cells(mx, "9").Value)
180:    Me.Fields.Item("9").Value = CDec(ParentForm.igr_InvoiceTable.Cells(mx, "10").Value)

190:    mx = mx + 1

9000:   Exit Sub
' Because mx is not advanced after a failed conversion, setting EOF stops the engine from fetching
' the same row again.
kluda:
9030:   Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    Private Sub arreksaraksti_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart

10:     On Error GoTo kluda


100:    arSetPortrets(Me)

9000:   Exit Sub
kluda:
9030:   Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
End Class
