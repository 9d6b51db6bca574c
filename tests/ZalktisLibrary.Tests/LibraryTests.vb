Imports System.IO
Imports System.Threading
Imports Newtonsoft.Json.Linq
Imports Zalktis_Library
Imports Zalktis_Library.Zalktis_Exception_Extension

Public Class LibraryTests
    Implements IClassFixture(Of LocalServicesDomain)

    Private ReadOnly services As LocalServicesDomain

    ''' <summary>
    ''' xUnit passes in the one LocalServicesDomain it creates for this class, so every test here
    ''' shares the same running stub and data folder.
    ''' </summary>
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
        ' A trailing letter makes the whole text count as zero rather than as the leading 12.
        Assert.Equal(0D, Conversions.ValDec("12a"))
        Assert.Equal(7, Conversions.Val("7"c))
        Assert.Equal(0D, Conversions.ObjectToDec("nav skaitlis"))
    End Sub

    <Fact>
    Public Sub WriterExceptionLogRecord_PostsTheErrorToTheLogService()
        ' LogError runs in the services' domain, whose configuration points ErrorLogUrl at the
        ' local stub.
        services.Run(AddressOf LogError)

        Dim folder As String = Path.Combine(services.DataFolder, "ErrorLog")
        Dim record As JObject = Nothing
        ' Polls up to 100 times at 100 ms, about ten seconds, since the record may appear after
        ' the call returns.
        For i As Integer = 1 To 100
            Thread.Sleep(100)
            If Directory.Exists(folder) Then
                ' The folder may not exist yet; the first errmsg-* file found is parsed as JSON.
                record = Directory.GetFiles(folder, "errmsg-*").Select(Function(f) JObject.Parse(File.ReadAllText(f))).FirstOrDefault()
            End If
            If record IsNot Nothing Then Exit For
        Next
        Assert.NotNull(record)
        Assert.Equal("Pārbaudes kļūda", record("ExMessage").ToString())
        Assert.Contains("Saglabājot rēķinu", record("UserMessage").ToString())
        Assert.Equal(Environment.MachineName, record("MachineName").ToString())
    End Sub

    ''' <summary>
    ''' Shared, so the delegate carries no test instance into the other domain.
    ''' </summary>
    Private Shared Sub LogError()
        Logs.WriterExceptionLogRecord(New InvalidOperationException("Pārbaudes kļūda"), "Saglabājot rēķinu", Logs.Channels.File_Db_Nepaz)
    End Sub
End Class
