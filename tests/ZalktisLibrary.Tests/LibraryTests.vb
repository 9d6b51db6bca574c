Imports System.IO
Imports System.Threading
Imports Newtonsoft.Json.Linq
Imports Zalktis_Library
Imports Zalktis_Library.Zalktis_Exception_Extension

Public Class LibraryTests
    Implements IClassFixture(Of LocalServicesDomain)

    Private ReadOnly services As LocalServicesDomain

    Public Sub New(services As LocalServicesDomain)
        Me.services = services
    End Sub

    <Fact>
    Public Sub Conversions_TreatMissingAndBadTextAsEmptyOrZero()
        Assert.Equal("abc", Conversions.Left("abc", 5))
        Assert.Equal("ef", Conversions.Right("abcdef", 2))
        Assert.Equal("", Conversions.Left(Nothing, 2))
        Assert.True(Conversions.IsStringDBNullNullOrEmpty(DBNull.Value))
        Assert.True(Conversions.IsStringDBNullNullOrEmpty(Nothing))
        Assert.False(Conversions.IsStringDBNullNullOrEmpty(" "))
        Assert.Equal(0D, Conversions.ValDec("12a"))
        Assert.Equal(7, Conversions.Val("7"c))
        Assert.Equal(0D, Conversions.ObjectToDec("nav skaitlis"))
    End Sub

    <Fact>
    Public Sub WriteStaticTodb_PostsTheValueToTheLogService()
        services.Run(AddressOf PostStatic)

        Dim folder As String = Path.Combine(services.DataFolder, "ErrorLog")
        Dim record As JObject = Nothing
        For i As Integer = 1 To 100
            Thread.Sleep(100)
            If Directory.Exists(folder) Then
                record = Directory.GetFiles(folder, "staticmsg-*").Select(Function(f) JObject.Parse(File.ReadAllText(f))).FirstOrDefault()
            End If
            If record IsNot Nothing Then Exit For
        Next
        Assert.NotNull(record)
        Assert.Equal("Zalktis|2025.2.547|7|Datubāzes izmērs", record("App").ToString() & "|" & record("AppVersion").ToString() & "|" & record("LauksID").ToString() & "|" & record("Vertiba").ToString())
    End Sub

    Private Shared Sub PostStatic()
        Logs.WriteStaticTodb("Zalktis", "2025.2.547", 1, 2, 7, "Datubāzes izmērs")
    End Sub
End Class
