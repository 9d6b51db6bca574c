''' <summary>
''' Builds an ActiveReports section report from the rows of a parent form's grid. Uzstadijumi must
''' be called before the report runs, because both data events read the stored parent form.
''' DataInitialize fills header labels from stored keys, writes a summary of the parent's filter
''' controls and registers twelve fields named "1" to "12". FetchData then copies one grid row per
''' call into those fields until the rows run out.
''' </summary>
Public Class arhrono
    ''' <summary>
    ''' Read once from the "frmgrama-karta-univaigada" key. A non-zero value switches the first
    ''' column to the year number, both in its header and in FetchData.
    ''' </summary>
    Dim univaigada As Integer
    ''' <summary>
    ''' Source of the filter values and of the IGrid2 rows that are printed.
    ''' </summary>
    Dim VecākForma As frmhrono

    Public Function Uzstadijumi(ByVal f As System.Windows.Forms.Form) As Boolean
        VecākForma = f

    End Function
    ''' <summary>
    ''' Runs before any FetchData call, so the twelve fields exist by the time rows are copied into
    ''' them.
    ''' </summary>
    Private Sub arhrono_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
31:     univaigada = Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))
40:     If univaigada <> 0 Then
41:         Label1.Text = "Gada k.Nr."
42:     End If
        'Firmas vārda ievade
60:     Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
        'Reģistrācijas numurs
70:     Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
        'versija
80:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija

90:     Label24.Text = "Atlase: Laika periodā no " & VecākForma.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " & VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy") & "; Klients: " & VecākForma.IGrid1.Cells(0, 0).Text & "; Dokumenti: " & VecākForma.IGrid3.Cells(0, 0).Text & "; Debeta konts:" & VecākForma.IGrid4.Cells(0, 0).Text & "; Kredīta konts: " & VecākForma.IGrid5.Cells(0, 0).Text & "; Projekts: " & VecākForma.ComboBox1.Text & If(VecākForma.TextBox1.Text = "", "", "; Teksta meklēšana:" & VecākForma.TextBox1.Text)
100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
180:    Me.Fields.Add("9")
190:    Me.Fields.Add("10")
200:    Me.Fields.Add("11")
210:    Me.Fields.Add("12")
        ' Appends the balance currency, so the sum column header reads, for example, "Summa,EUR".
        Label13.Text = "Summa," & Sistēmdati.BilancesValuta
9000:   Exit Sub
' Logs the failure and ends the sub, so the report runs on with whatever labels and fields were
' already set.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arhrono", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' The Static counter keeps its value between calls, so each call reads the next row. With 3
    ''' rows, nc takes the values 0, 1 and 2; at 3 the check 2 &lt; 3 ends the data.
    ''' </summary>
    Private Sub arhrono_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:     Static nc As Integer
30:     eArgs.EOF = False
50:     If VecākForma.IGrid2.Rows.Count - 1 < nc Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:    If univaigada = 0 Then
101:        Me.Fields.Item("1").Value = VecākForma.IGrid2.Cells(nc, "1").Value
102:    Else
103:        Me.Fields.Item("1").Value = VecākForma.IGrid2.Cells(nc, "2").Value
104:    End If
110:    Me.Fields.Item("2").Value = VecākForma.IGrid2.Cells(nc, "3").Value
120:    Me.Fields.Item("3").Value = VecākForma.IGrid2.Cells(nc, "4").Value
130:    Me.Fields.Item("4").Value = Convert.ToString(VecākForma.IGrid2.Cells(nc, "5").Value) & " " & Convert.ToString(VecākForma.IGrid2.Cells(nc, "6").Value)
140:    Me.Fields.Item("5").Value = VecākForma.IGrid2.Cells(nc, "7").Value
150:    Me.Fields.Item("6").Value = VecākForma.IGrid2.Cells(nc, "8").Value
160:    Me.Fields.Item("7").Value = VecākForma.IGrid2.Cells(nc, "9").Value
170:    Me.Fields.Item("8").Value = VecākForma.IGrid2.Cells(nc, "10").Value
180:    Me.Fields.Item("9").Value = VecākForma.IGrid2.Cells(nc, "11").Value
190:    Me.Fields.Item("10").Value = VecākForma.IGrid2.Cells(nc, "12").Value
200:    Me.Fields.Item("11").Value = VecākForma.IGrid2.Cells(nc, "13").Value
210:    Me.Fields.Item("12").Value = VecākForma.IGrid2.Cells(nc, "14").Value
220:    nc += 1

9000:   Exit Sub
' Setting EOF stops the report after a failed row instead of asking for rows again.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arhrono", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    Private Sub arhrono_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
        ' Called from ReportStart so the page layout is applied before any section is rendered.
        Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
' A failure here is only logged; the report still runs.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arhrono", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
