' Reads and writes VistaDB data, each call opening its own connection from ConnectienStringForCode
' inside a Using block so nothing is held between calls. One method fills a DataTable from any
' SQL, one maps a MervienibaLV value to its MervienibaEN value in Units, and two get and set text
' values by key in KeyPairs. Methods that show a wait cursor put the default cursor back in
' Finally, and on error each logs to FileDbPaz and returns Nothing, "" or False instead of
' throwing. SetAtslega first counts rows with the key and then chooses INSERT or UPDATE.
Imports VistaDB.Provider
Imports VistaDB
Imports Zalktis.Zalktis_Ex
Imports Zalktis.Zalktis_Citi
Imports System.Windows.Forms
Imports System.Data.Common

Namespace Zalktis_DAL
    Friend Class DBVistaDB

        ''' <summary>
        ''' Runs the given SQL through a data adapter; Fill opens and closes the connection itself,
        ''' which is why no Conn.Open call appears here.
        ''' </summary>
        Friend Shared Function GetDTFromDBCode(ByVal Source As String, ByVal Sql As String) As DataTable
            Try
                Dim Atgriezt As DataTable
                Cursor.Current = Cursors.WaitCursor
                Using Conn = New VistaDB.Provider.VistaDBConnection(ConnectienStringForCode)
                    Using MyCmd As New VistaDB.Provider.VistaDBDataAdapter(Sql, Conn)
                        Using DT As New DataTable
                            MyCmd.Fill(DT)
                            Atgriezt = DT
                        End Using
                    End Using
                End Using
                Return Atgriezt
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                Logs.WriterExceptionLogRecord(ex, "GetDTFromDBCode", Logs.Channels.FileDbPaz)
                Return Nothing
            Finally
                Cursor.Current = Cursors.Default

            End Try
        End Function
        Friend Shared Function GetEnUnitFromLVmerv(ByVal LVMervieniba As String) As String
            Try
                Dim Atgriezt As String
                Cursor.Current = Cursors.WaitCursor
                Using Conn = New VistaDB.Provider.VistaDBConnection(ConnectienStringForCode)
                    Conn.Open()
                    ' The unit text is sent as a parameter with Nothing replaced by "", so
                    ' AddWithValue always gets a string; only the first matching row is read.
                    Using MyCmd As New VistaDB.Provider.VistaDBCommand("SELECT MervienibaEN from Units WHERE MervienibaLV=@LVMervieniba", Conn)
                        MyCmd.Parameters.AddWithValue("@LVMervieniba", If(LVMervieniba, ""))
                        Dim MyReader As VistaDBDataReader = MyCmd.ExecuteReader
                        If MyReader.Read Then
                            Atgriezt = Convert.ToString(MyReader("MervienibaEN"))
                        Else
                            ' An unknown unit gives "", the same value an error returns, so
                            ' callers cannot tell the two apart.
                            Atgriezt = ""
                        End If
                    End Using
                End Using
                Return Atgriezt
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                Logs.WriterExceptionLogRecord(ex, "GetEngunitfromLVmerv; LVMervieniba=" & LVMervieniba, Logs.Channels.FileDbPaz)
                Return ""
            Finally
                Cursor.Current = Cursors.Default

            End Try
        End Function
        Friend Shared Function GetAtslega(ByVal Atslega As String) As String
            Try
                Dim Atgriezt As String
                Using Conn = New VistaDBConnection(ConnectienStringForCode)
                    Conn.Open()
                    Using MyCmd As New VistaDBCommand("", Conn)
                        ' The key is passed through Dažādi.sql_txt, trimmed and placed inside a
                        ' quoted SQL literal; only the first matching row is used.
                        MyCmd.CommandText = "SELECT * FROM KeyPairs WHERE Atslega = '" & Trim(Dažādi.sql_txt(Atslega)) & "'"
                        Dim MyReader = MyCmd.ExecuteReader
                        If MyReader.Read Then
                            ' A NULL Values column is returned as "", like a missing key, because
                            ' CStr on DBNull would throw.
                            If Not MyReader("Values") Is DBNull.Value Then
                                Atgriezt = CStr(MyReader("Values"))
                            Else
                                Atgriezt = ""
                            End If
                        Else
                            Atgriezt = ""
                        End If
                        MyReader.Close()
                    End Using
                End Using
                Return Atgriezt
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                Logs.WriterExceptionLogRecord(ex, "GetDTFromDBCode;  Atslega=" & Atslega, Logs.Channels.FileDbPaz)
                Return ""
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End Function
        Friend Shared Function SetAtslega(ByVal Atslega As String, ByVal Values As String) As Boolean
            Try
                ' Quotes in the key are doubled so it can sit inside the quoted SQL literal (e.g.
                ' "  a'b " becomes "a''b"), and a blank key returns False without touching the
                ' database; Values is trimmed and sent as a parameter instead.
                Atslega = Atslega.Trim.Replace("'", "''")
                If Atslega = String.Empty Then Return False
                Values = Values.Trim
                Dim InsertOrUpdate As Integer
                Using Conn = New VistaDBConnection(ConnectienStringForCode)
                    Conn.Open()
                    Using MyCmd As New VistaDBCommand("", Conn)
                        MyCmd.CommandText = "SELECT count(*) FROM KeyPairs WHERE Atslega = '" & Atslega & "'"
                        ' A count of 0 inserts a new row with empty Notes; any other count updates
                        ' Values on every row with that key.
                        InsertOrUpdate = CInt(MyCmd.ExecuteScalar)
                        If InsertOrUpdate = 0 Then
                            MyCmd.CommandText = "INSERT INTO KeyPairs (Atslega, Values, Notes) VALUES ('" & Atslega & "', @Values,'')"
                        Else
                            MyCmd.CommandText = "UPDATE KeyPairs SET Values = @Values WHERE Atslega = '" & Atslega & "'"
                        End If
                        ' The parameter is added after the statement text is chosen, because both
                        ' statements use the same @Values name.
                        MyCmd.Parameters.AddWithValue("@Values", Values)
                        MyCmd.ExecuteNonQuery()
                    End Using
                End Using
                Return True
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ' The logged key is the already escaped form, and False tells the caller nothing
                ' was stored.
                Logs.WriterExceptionLogRecord(ex, "GetDTFromDBCode;  SetAtslega: " & Atslega & " " & Values, Logs.Channels.FileDbPaz)
                Return False
            Finally
                Cursor.Current = Cursors.Default

            End Try
        End Function

    End Class
End Namespace
