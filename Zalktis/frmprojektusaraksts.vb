''' <summary>
''' Projektu saraksts (Pamatdati → Projektu saraksts): the projects of Projekts in IGrid1, whose
''' column keys "Kods", "Nosaukums" and "Piezimes" arprojektusaraksts prints. The project picked
''' is shown below for change; a save goes through DatuIevade.AddProjekts. A code is kept once
''' (documents and imports find a project by it), and a project that a document names is not
''' deleted.
''' </summary>
Friend Class frmprojektusaraksts

    ''' <summary>The ProjektsID shown below, -1 for a new project.</summary>
    Friend ProjektsID As Integer = -1

    ''' <summary>True while the list is read, when the grid's moving current row shows no project.</summary>
    Private Lasa As Boolean

    Private Sub frmprojektusaraksts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IGrid1.Cols.Add("ID", "ID", 50)
        IGrid1.Cols.Add("Kods", "Kods", 120)
        IGrid1.Cols.Add("Nosaukums", "Nosaukums", 260)
        IGrid1.Cols.Add("Piezimes", "Piezīmes", 250)
        IGrid1.ReadOnly = True
        IGrid1.RowMode = True
        ParaditSarakstu()
    End Sub

    Friend Sub ParaditSarakstu()
        Try
            Lasa = True
            IGrid1.BeginUpdate()
            IGrid1.Rows.Clear()
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT * FROM Projekts ORDER BY Kods").Rows
                IGrid1.Rows.Add()
                Dim i As Integer = IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "ID").Value = CInt(r("ProjektsID"))
                IGrid1.Cells(i, "Kods").Value = CStr(r("Kods"))
                IGrid1.Cells(i, "Nosaukums").Value = CStr(r("Nosaukums"))
                IGrid1.Cells(i, "Piezimes").Value = CStr(r("Piezimes"))
            Next
            IGrid1.EndUpdate()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmprojektusaraksts.ParaditSarakstu", ex)
        Finally
            Lasa = False
        End Try
        Jauns()
    End Sub

    ''' <summary>The project picked in the list is shown for change.</summary>
    Private Sub IGrid1_CurCellChanged(sender As Object, e As EventArgs) Handles IGrid1.CurCellChanged
        If Lasa OrElse IGrid1.CurRow Is Nothing Then Exit Sub
        Dim i As Integer = IGrid1.CurRow.Index
        ProjektsID = CInt(IGrid1.Cells(i, "ID").Value)
        Text1.Text = CStr(IGrid1.Cells(i, "Kods").Value)
        Text2.Text = CStr(IGrid1.Cells(i, "Nosaukums").Value)
        Text3.Text = CStr(IGrid1.Cells(i, "Piezimes").Value)
    End Sub

    Friend Sub Jauns()
        ProjektsID = -1
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
    End Sub

    ''' <summary>Saves the project shown; returns its ProjektsID, -1 when nothing was saved.</summary>
    Friend Function Saglabat() As Integer
        Try
            Dim Kods As String = Trim(Text1.Text)
            If Kods = "" Then
                MessageBox.Show("Nav ievadīts projekta kods!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
            Dim Cits As Integer = DatuPārbaude.ProjektsKodsEksiste(Kods)
            If Cits <> -1 AndAlso Cits <> ProjektsID Then
                MessageBox.Show("Projekts ar kodu " & Kods & " jau ir sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
            Dim ID As Integer = DatuIevade.AddProjekts(ProjektsID, Kods, Trim(Text2.Text), Trim(Text3.Text))
            ParaditSarakstu()
            Return ID
        Catch ex As Exception
            ErrorSystem.KludaEx("frmprojektusaraksts.Saglabat", ex)
            Return -1
        End Try
    End Function

    Private Sub ToolStripButtonJauns_Click(sender As Object, e As EventArgs) Handles ToolStripButtonJauns.Click
        Jauns()
        Text1.Focus()
    End Sub

    Private Sub ToolStripButtonSaglabat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSaglabat.Click
        Saglabat()
    End Sub

    ''' <summary>Deletes the project shown, unless a document names it.</summary>
    Private Sub ToolStripButtonDzest_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDzest.Click
        Try
            If ProjektsID = -1 Then Exit Sub
            If CInt(DAL.SelectScalar(Name, "SELECT COUNT(*) FROM Hrono WHERE ProjektsID = ?", {"@ProjektsID"}, New Object() {ProjektsID})) +
               CInt(DAL.SelectScalar(Name, "SELECT COUNT(*) FROM PZrekviziti WHERE ProjektsID = ?", {"@ProjektsID"}, New Object() {CStr(ProjektsID)})) > 0 Then
                MessageBox.Show("Projekts " & Trim(Text1.Text) & " ir norādīts dokumentos, to nevar dzēst!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Vai dzēst projektu " & Trim(Text1.Text) & "?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            DAL.CRUD(Name, "DELETE FROM Projekts WHERE ProjektsID = ?", {"@ProjektsID"}, New Object() {ProjektsID})
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmprojektusaraksts.ToolStripButtonDzest_Click", ex)
        End Try
    End Sub

    ''' <summary>Prints the list through arprojektusaraksts.</summary>
    Private Sub ToolStripButtonDrukat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDrukat.Click
        Try
            Dim Atskaite As New arprojektusaraksts
            Dim Priekšskatījums As New frmpirmsdruka
            Atskaite.Run()
            Priekšskatījums.Viewer1.Document = Atskaite.Document
            Dažādi.ParaditF(Priekšskatījums)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmprojektusaraksts.ToolStripButtonDrukat_Click", ex)
        End Try
    End Sub

End Class
