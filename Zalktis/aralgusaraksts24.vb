' Designer-generated partial section report class that holds an OLE DB data reader.
Imports GrapeCity.ActiveReports.Document.Section

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class aralgusaraksts24
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Dim at class level makes this reader field private to the class.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader
End Class
