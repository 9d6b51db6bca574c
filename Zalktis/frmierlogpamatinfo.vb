Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Citi

''' <summary>
''' Sistēma → Grāmatojumu izmaiņu reģistrs → Pamata informācija: what the Log table holds, for each
''' user who made the records: how many new posting lines and changes, and the time of the first
''' and the last one.
''' </summary>
Public Class frmierlogpamatinfo

    Private Sub frmierlogpamatinfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With IGrid1
                .Cols.Add("1", "Iegrāmatojuma veicējs")
                .Cols.Add("2", "Jauni ieraksti")
                .Cols.Add("3", "Labojumi")
                .Cols.Add("4", "Pirmais ieraksts").CellStyle.FormatString = "{0:dd.MM.yyyy HH:mm:ss}"
                .Cols.Add("5", "Pēdējais ieraksts").CellStyle.FormatString = "{0:dd.MM.yyyy HH:mm:ss}"
                .ReadOnly = True
                .RowMode = True
            End With
            Sarakstuaizpilde()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmierlogpamatinfo_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The whole Log table is read and grouped in memory by user. GroupBy keeps groups in order of
    ''' first appearance, so the ORDER BY on Ierakstaliet makes the grid rows come out sorted by
    ''' user.
    ''' </summary>
    Friend Sub Sarakstuaizpilde()
        Try
            IGrid1.Rows.Clear()
            Dim DT As DataTable = DAL.GetDataTable(Me.Name, "SELECT Ierakstaliet, Operacija, Ierakstadat FROM Log ORDER BY Ierakstaliet, Ierakstadat")
            For Each Lietotajs In DT.Rows.Cast(Of DataRow).GroupBy(Function(RW) CStr(RW("Ierakstaliet")))
                IGrid1.Rows.Add()
                Dim i As Integer = IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "1").Value = Lietotajs.Key
                ' Every record falls into exactly one of the two counts, so columns 2 and 3 add up
                ' to the user's records. For example, five records of which three have Operacija 1
                ' show 3 and 2.
                IGrid1.Cells(i, "2").Value = Lietotajs.Count(Function(RW) CInt(RW("Operacija")) = 1)
                IGrid1.Cells(i, "3").Value = Lietotajs.Count(Function(RW) CInt(RW("Operacija")) <> 1)
                ' Min and Max find the first and last record time within the group, whatever order
                ' the query returned.
                IGrid1.Cells(i, "4").Value = Lietotajs.Min(Function(RW) CDate(RW("Ierakstadat")))
                IGrid1.Cells(i, "5").Value = Lietotajs.Max(Function(RW) CDate(RW("Ierakstadat")))
            Next
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            ErrorSystem.KludaEx("Sarakstuaizpilde", ex)
        End Try
    End Sub

End Class
