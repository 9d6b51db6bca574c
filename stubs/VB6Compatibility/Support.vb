' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support (the VB6 compatibility library,
' which Mono lacks): GetItemData and SetItemData, the VB6 ItemData number kept beside each item of
' a ComboBox or ListBox. Compiled into Zalktis from source.
Imports System.Runtime.CompilerServices

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ' For each control, the number set at an index together with the item that stood there then;
        ' once the list is refilled with other items, the old number no longer counts.
        Private ReadOnly Dati As New ConditionalWeakTable(Of ListControl, Dictionary(Of Integer, KeyValuePair(Of Object, Integer)))

        Public Function GetItemData(ByVal Saraksts As ListControl, ByVal Index As Integer) As Integer
            Dim Ieraksti As IList = Elementi(Saraksts, Index)
            Dim Vertiba As KeyValuePair(Of Object, Integer)
            If Dati.GetOrCreateValue(Saraksts).TryGetValue(Index, Vertiba) AndAlso Vertiba.Key Is Ieraksti(Index) Then Return Vertiba.Value
            Return 0
        End Function

        Public Sub SetItemData(ByVal Saraksts As ListControl, ByVal Index As Integer, ByVal ItemData As Integer)
            Dim Ieraksti As IList = Elementi(Saraksts, Index)
            Dati.GetOrCreateValue(Saraksts)(Index) = New KeyValuePair(Of Object, Integer)(Ieraksti(Index), ItemData)
        End Sub

        Private Function Elementi(ByVal Saraksts As ListControl, ByVal Index As Integer) As IList
            Dim Ieraksti As IList
            If TypeOf Saraksts Is ComboBox Then
                Ieraksti = DirectCast(Saraksts, ComboBox).Items
            Else
                Ieraksti = DirectCast(Saraksts, ListBox).Items
            End If
            If Index < 0 OrElse Index >= Ieraksti.Count Then Throw New ArgumentOutOfRangeException(NameOf(Index))
            Return Ieraksti
        End Function

    End Module

End Namespace
