''' <summary>
''' The rows and row events of the typed data set Root (Root.Designer.vb) that its tables create,
''' type and raise: DokumentsRow, FadrRow and their change events.
''' </summary>
Partial Public Class Root

    ''' <summary>
    ''' Shared signature of the three DokumentsDataTable events below; a handler reads the affected
    ''' row and its DataRowAction from the argument object.
    ''' </summary>
    Public Delegate Sub DokumentsRowChangeEventHandler(ByVal sender As Object, ByVal e As DokumentsRowChangeEvent)

    Public Delegate Sub FadrRowChangeEventHandler(ByVal sender As Object, ByVal e As FadrRowChangeEvent)

    Partial Public Class DokumentsDataTable
        Public Event DokumentsRowChanging As DokumentsRowChangeEventHandler
        Public Event DokumentsRowChanged As DokumentsRowChangeEventHandler
        Public Event DokumentsRowDeleting As DokumentsRowChangeEventHandler
    End Class

    Partial Public Class DokumentsRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Friend, so rows cannot be built outside this assembly; the DataRowBuilder comes from the
        ''' owning DataTable and ties the row to that table's columns.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class FadrRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Public Class DokumentsRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' Row and action are fixed here, since read-only auto-properties can only be assigned in a
        ''' constructor; a Nothing row is stored unchecked.
        ''' </summary>
        Public Sub New(ByVal row As DokumentsRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub

        Public ReadOnly Property Row As DokumentsRow
        Public ReadOnly Property Action As Global.System.Data.DataRowAction
    End Class

    Public Class FadrRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' Same pattern as DokumentsRowChangeEvent, typed for FadrRow.
        ''' </summary>
        Public Sub New(ByVal row As FadrRow, ByVal action As Global.System.Data.DataRowAction)
            Me.Row = row
            Me.Action = action
        End Sub

        Public ReadOnly Property Row As FadrRow
        Public ReadOnly Property Action As Global.System.Data.DataRowAction
    End Class

End Class
