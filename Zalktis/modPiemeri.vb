Option Explicit On
Imports System.Data.OleDb

' ReSharper disable UnusedMember.Local

' ReSharper disable IdentifierTypo
Module modPiemeri
    ' ReSharper restore IdentifierTypo
    Private filebytes() As Byte = New Byte() {}
    Private base64 As String = Convert.ToBase64String(filebytes)
    Private bytes() As Byte = Convert.FromBase64String(base64)

    Private Sub Formatesana()
        ' The escaped slash keeps "/" literal. Unescaped, it would be replaced by the current
        ' culture's date separator.
        Dim sDate As String = String.Format("{0:MM\/dd\/yyyy}", DateTime.Now)
        Dim theDate As DateTime
        ' ReSharper disable once RedundantAssignment
        sDate = theDate.ToString("dd.MM.yyyy")
        ' Passing Nothing as the provider means the current culture is used. The format needs the
        ' trailing dot, so "06.01.2009." gives 6 January 2009.
        theDate = DateTime.ParseExact("06.01.2009.", "dd.MM.yyyy.", Nothing)
    End Sub

    Private Sub AddRecords()
        ' ReSharper disable once StringLiteralTypo
        ' ReSharper disable once IdentifierTypo
        Dim sql As String = "Select * FROM records where recorddate between @p1 AND @p2"
        Using con As New OleDbConnection("ssss")
            Using com As New OleDbCommand(sql, con)
                con.Open()

                ' ReSharper disable once IdentifierTypo
                Dim p As OleDbParameter = com.Parameters.Add("@p1", OleDbType.DBDate)
                ' OleDb binds parameters by position, not by name. The order of the Parameters.Add
                ' calls must follow the order of the placeholders in the command text.
                p.Value = "startdate"
                ' ReSharper disable once IdentifierTypo
                Dim p2 As OleDbParameter = com.Parameters.Add("@p2", OleDbType.DBDate)
                p2.Value = "Datums"
                ' ReSharper disable once IdentifierTypo
                Dim p3 As OleDbParameter = com.Parameters.Add("@p1", OleDbType.DBDate)
                p3.Value = DBNull.Value

                ' ReSharper disable once LocdraroZableHidesMember
                Dim dt As New DataTable()
                dt.Load(com.ExecuteReader())

            End Using
        End Using
    End Sub
End Module
' ReSharper restore UnusedMember.Local
