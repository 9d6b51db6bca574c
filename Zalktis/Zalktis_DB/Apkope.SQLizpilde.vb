Imports System.Data.OleDb

Namespace Zalktis_DB

Partial Friend Class Apkope

    ''' <summary>Funkcija veic vienlaicīgo vaicājumu (insert vai update) - sql izpildi
    ''' </summary>
    ''' <param name="sql">Vaicājuma teksts</param>
    ''' <param name="Avots">Kļūdu paziņojumam</param>
    ''' <returns>divas vērtības 0-nekas nav izdarīts, >0 izdarīts, rindu skaits, kas ir apstrādāts</returns>
    Friend Shared Function SQLizpilde(ByVal sql As String, ByVal Avots As String) As Integer
10:     On Error GoTo 460
20:     Dim n As Integer
30:     Using Vaicājums As New OleDb.OleDbCommand(sql, DBcnn)
            '-0- Atveram sql vaicājumu, lai iedzītu datus
100:        n = Vaicājums.ExecuteNonQuery
120:        SQLizpilde = n
130:    End Using
1400:   Exit Function
460:    Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "SQLizpilde: " & sql & "; Avots:" & Avots, CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
    End Function
End Class

End Namespace
